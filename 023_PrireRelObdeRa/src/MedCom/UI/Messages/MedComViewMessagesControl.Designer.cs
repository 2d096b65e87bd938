using PrireRel.Controls;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    partial class MedComViewMessagesControl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MedComViewMessagesControl));
            this.contextMenuMessages = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemReply = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.menuItemCreateJournal = new System.Windows.Forms.MenuItem();
            this.menuItem5 = new System.Windows.Forms.MenuItem();
            this.menuItemMarkAsRead = new System.Windows.Forms.MenuItem();
            this.menuItemMarkAsUnread = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemOpenChild = new System.Windows.Forms.MenuItem();
            this.menuItemShowErrorText = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.menuItemShow = new System.Windows.Forms.MenuItem();
            this.menuItemShowOnlyWithoutReceipt = new System.Windows.Forms.MenuItem();
            this.menuItemShowOutgoing = new System.Windows.Forms.MenuItem();
            this.menuItemShowIncoming = new System.Windows.Forms.MenuItem();
            this.menuItemShowRead = new System.Windows.Forms.MenuItem();
            this.menuItemShowUnread = new System.Windows.Forms.MenuItem();
            this.menuItem8 = new System.Windows.Forms.MenuItem();
            this.menuItemPrintList = new System.Windows.Forms.MenuItem();
            this.listViewMessages = new global::PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderDate = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderChildCpr = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderFirstName = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderLastName = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderAddress = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderZip = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderType = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderSubject = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderPriority = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderStatus = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.columnHeaderSender = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
            this.panel1 = new global::PrireRel.ObdeRa.Controls.Panel();
            this.buttonDeleteMessage = new global::PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateJournal = new global::PrireRel.ObdeRa.Controls.Button();
            this.buttonCreate = new global::PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new global::PrireRel.ObdeRa.Controls.Panel();
            this.dateTimePickerFromDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.checkBoxShowRead = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxShowUnread = new PrireRel.ObdeRa.Controls.CheckBox();
            this.lblShowOnlyMsgType = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxShowOnlyMsgType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxShowIncoming = new global::PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxShowOutgoing = new global::PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxShowOnlyWithoutReceipt = new global::PrireRel.ObdeRa.Controls.CheckBox();
            this.labelFromDate = new PrireRel.ObdeRa.Controls.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.labelTitle = new System.Windows.Forms.Label();
            this.panel1.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // contextMenuMessages
            // 
            this.contextMenuMessages.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemReply,
            this.menuItemDelete,
            this.menuItemCreateJournal,
            this.menuItem5,
            this.menuItemMarkAsRead,
            this.menuItemMarkAsUnread,
            this.menuItem1,
            this.menuItemOpenChild,
            this.menuItemShowErrorText,
            this.menuItem3,
            this.menuItemShow,
            this.menuItem8,
            this.menuItemPrintList});
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.DefaultItem = true;
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "&Åbn";
            // 
            // menuItemCreate
            // 
            this.menuItemCreate.Index = 1;
            this.menuItemCreate.Text = "&Opret ny";
            // 
            // menuItemReply
            // 
            this.menuItemReply.Index = 2;
            this.menuItemReply.Text = "Besva&r";
            // 
            // menuItemDelete
            // 
            this.menuItemDelete.Index = 3;
            this.menuItemDelete.Text = "&Slet";
            this.menuItemDelete.Visible = false;
            // 
            // menuItemCreateJournal
            // 
            this.menuItemCreateJournal.Enabled = false;
            this.menuItemCreateJournal.Index = 4;
            this.menuItemCreateJournal.Text = "O&pret journal";
            // 
            // menuItem5
            // 
            this.menuItem5.Index = 5;
            this.menuItem5.Text = "-";
            // 
            // menuItemMarkAsRead
            // 
            this.menuItemMarkAsRead.Index = 6;
            this.menuItemMarkAsRead.Shortcut = System.Windows.Forms.Shortcut.CtrlQ;
            this.menuItemMarkAsRead.Text = "Marker som l&æst";
            // 
            // menuItemMarkAsUnread
            // 
            this.menuItemMarkAsUnread.Index = 7;
            this.menuItemMarkAsUnread.Shortcut = System.Windows.Forms.Shortcut.CtrlU;
            this.menuItemMarkAsUnread.Text = "Marker som &ulæst";
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 8;
            this.menuItem1.Text = "-";
            // 
            // menuItemOpenChild
            // 
            this.menuItemOpenChild.Index = 9;
            this.menuItemOpenChild.Text = "Åbn s&tamkort";
            // 
            // menuItemShowErrorText
            // 
            this.menuItemShowErrorText.Index = 10;
            this.menuItemShowErrorText.Text = "Vis &Fejltekst";
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 11;
            this.menuItem3.Text = "-";
            // 
            // menuItemShow
            // 
            this.menuItemShow.Index = 12;
            this.menuItemShow.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowOnlyWithoutReceipt,
            this.menuItemShowOutgoing,
            this.menuItemShowIncoming,
            this.menuItemShowRead,
            this.menuItemShowUnread});
            this.menuItemShow.Text = "&Vis";
            // 
            // menuItemShowOnlyWithoutReceipt
            // 
            this.menuItemShowOnlyWithoutReceipt.Index = 0;
            this.menuItemShowOnlyWithoutReceipt.Text = "Beskeder uden &kvittering";
            // 
            // menuItemShowOutgoing
            // 
            this.menuItemShowOutgoing.Index = 1;
            this.menuItemShowOutgoing.Text = "&Udgående";
            // 
            // menuItemShowIncoming
            // 
            this.menuItemShowIncoming.Index = 2;
            this.menuItemShowIncoming.Text = "&Indgående";
            // 
            // menuItemShowRead
            // 
            this.menuItemShowRead.Index = 3;
            this.menuItemShowRead.Text = "&Læste";
            // 
            // menuItemShowUnread
            // 
            this.menuItemShowUnread.Index = 4;
            this.menuItemShowUnread.Text = "Ulæ&ste";
            // 
            // menuItem8
            // 
            this.menuItem8.Index = 13;
            this.menuItem8.Text = "-";
            // 
            // menuItemPrintList
            // 
            this.menuItemPrintList.Index = 14;
            this.menuItemPrintList.Text = "Print liste";
            // 
            // listViewMessages
            // 
            this.listViewMessages.AllowColumnSort = true;
            this.listViewMessages.AllowColumnToggling = false;
            this.listViewMessages.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewMessages.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.listViewMessages.CheckChangeOnDoubleClick = true;
            this.listViewMessages.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMessages.CheckedDataObjects")));
            this.listViewMessages.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderDate,
            this.columnHeaderChildCpr,
            this.columnHeaderFirstName,
            this.columnHeaderLastName,
            this.columnHeaderAddress,
            this.columnHeaderZip,
            this.columnHeaderType,
            this.columnHeaderSubject,
            this.columnHeaderPriority,
            this.columnHeaderStatus,
            this.columnHeaderSender});
            this.listViewMessages.ConfigName = "MedComMessages";
            this.listViewMessages.ContextMenu = this.contextMenuMessages;
            this.listViewMessages.DataList = null;
            this.listViewMessages.DefaultSortedColumnIndex = 0;
            this.listViewMessages.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewMessages.EnableSearch = false;
            this.listViewMessages.FitToPage = false;
            this.listViewMessages.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewMessages.ForeColor = System.Drawing.Color.Black;
            this.listViewMessages.FullRowSelect = true;
            this.listViewMessages.GridLines = true;
            this.listViewMessages.HideSelection = false;
            this.listViewMessages.ListViewFormat = null;
            this.listViewMessages.Location = new System.Drawing.Point(0, 62);
            this.listViewMessages.Name = "listViewMessages";
            this.listViewMessages.SelectedDataObject = null;
            this.listViewMessages.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMessages.SelectedDataObjects")));
            this.listViewMessages.Size = new System.Drawing.Size(867, 440);
            this.listViewMessages.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewMessages.StatusMessageHandler = null;
            this.listViewMessages.TabIndex = 1;
            this.listViewMessages.Title = "";
            this.listViewMessages.UseColoredList = false;
            this.listViewMessages.UseCompatibleStateImageBehavior = false;
            this.listViewMessages.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderDate
            // 
            this.columnHeaderDate.Text = "Dato";
            this.columnHeaderDate.Width = 82;
            // 
            // columnHeaderChildCpr
            // 
            this.columnHeaderChildCpr.Text = "CPR-nr.";
            this.columnHeaderChildCpr.Width = 88;
            // 
            // columnHeaderFirstName
            // 
            this.columnHeaderFirstName.Text = "Fornavn";
            this.columnHeaderFirstName.Width = 119;
            // 
            // columnHeaderLastName
            // 
            this.columnHeaderLastName.Text = "Efternavn";
            this.columnHeaderLastName.Width = 102;
            // 
            // columnHeaderAddress
            // 
            this.columnHeaderAddress.Text = "Adresse";
            this.columnHeaderAddress.Width = 113;
            // 
            // columnHeaderZip
            // 
            this.columnHeaderZip.Text = "Postnr.";
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.Text = "Type";
            // 
            // columnHeaderSubject
            // 
            this.columnHeaderSubject.Text = "Emne";
            this.columnHeaderSubject.Width = 143;
            // 
            // columnHeaderPriority
            // 
            this.columnHeaderPriority.Text = "Prioritet";
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 76;
            // 
            // columnHeaderSender
            // 
            this.columnHeaderSender.Text = "Afsender";
            this.columnHeaderSender.Width = 133;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.buttonDeleteMessage);
            this.panel1.Controls.Add(this.buttonCreateJournal);
            this.panel1.Controls.Add(this.buttonCreate);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 502);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(867, 32);
            this.panel1.TabIndex = 4;
            // 
            // buttonDeleteMessage
            // 
            this.buttonDeleteMessage.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDeleteMessage.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDeleteMessage.Enabled = false;
            this.buttonDeleteMessage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDeleteMessage.Location = new System.Drawing.Point(204, 6);
            this.buttonDeleteMessage.Name = "buttonDeleteMessage";
            this.buttonDeleteMessage.Size = new System.Drawing.Size(90, 20);
            this.buttonDeleteMessage.TabIndex = 5;
            this.buttonDeleteMessage.Text = "&Slet besked";
            this.buttonDeleteMessage.UseVisualStyleBackColor = false;
            this.buttonDeleteMessage.Visible = false;
            // 
            // buttonCreateJournal
            // 
            this.buttonCreateJournal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateJournal.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateJournal.Enabled = false;
            this.buttonCreateJournal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateJournal.Location = new System.Drawing.Point(98, 6);
            this.buttonCreateJournal.Name = "buttonCreateJournal";
            this.buttonCreateJournal.Size = new System.Drawing.Size(90, 20);
            this.buttonCreateJournal.TabIndex = 4;
            this.buttonCreateJournal.Text = "&Opret journal";
            this.buttonCreateJournal.UseVisualStyleBackColor = false;
            // 
            // buttonCreate
            // 
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreate.Location = new System.Drawing.Point(8, 6);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(78, 20);
            this.buttonCreate.TabIndex = 3;
            this.buttonCreate.Text = "&Ny besked";
            this.buttonCreate.UseVisualStyleBackColor = false;
            // 
            // panelTop
            // 
            this.panelTop.Controls.Add(this.dateTimePickerFromDate);
            this.panelTop.Controls.Add(this.checkBoxShowRead);
            this.panelTop.Controls.Add(this.checkBoxShowUnread);
            this.panelTop.Controls.Add(this.lblShowOnlyMsgType);
            this.panelTop.Controls.Add(this.comboBoxShowOnlyMsgType);
            this.panelTop.Controls.Add(this.checkBoxShowIncoming);
            this.panelTop.Controls.Add(this.checkBoxShowOutgoing);
            this.panelTop.Controls.Add(this.checkBoxShowOnlyWithoutReceipt);
            this.panelTop.Controls.Add(this.labelFromDate);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 24);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(867, 38);
            this.panelTop.TabIndex = 0;
            // 
            // dateTimePickerFromDate
            // 
            this.dateTimePickerFromDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFromDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFromDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFromDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFromDate.Location = new System.Drawing.Point(23, 9);
            this.dateTimePickerFromDate.Name = "dateTimePickerFromDate";
            this.dateTimePickerFromDate.Size = new System.Drawing.Size(121, 20);
            this.dateTimePickerFromDate.Style = global::PrireRel.Controls.DateTimePicker.FlatControlStyle.Green;
            this.dateTimePickerFromDate.TabIndex = 4;
            // 
            // checkBoxShowRead
            // 
            this.checkBoxShowRead.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowRead.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowRead.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowRead.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowRead.Location = new System.Drawing.Point(628, 6);
            this.checkBoxShowRead.Name = "checkBoxShowRead";
            this.checkBoxShowRead.Size = new System.Drawing.Size(72, 24);
            this.checkBoxShowRead.TabIndex = 15;
            this.checkBoxShowRead.Text = "Vis læste";
            this.checkBoxShowRead.UseVisualStyleBackColor = false;
            this.checkBoxShowRead.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxShowUnread
            // 
            this.checkBoxShowUnread.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowUnread.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowUnread.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowUnread.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowUnread.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowUnread.Location = new System.Drawing.Point(549, 6);
            this.checkBoxShowUnread.Name = "checkBoxShowUnread";
            this.checkBoxShowUnread.Size = new System.Drawing.Size(78, 24);
            this.checkBoxShowUnread.TabIndex = 14;
            this.checkBoxShowUnread.Text = "Vis ulæste";
            this.checkBoxShowUnread.UseVisualStyleBackColor = false;
            this.checkBoxShowUnread.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // lblShowOnlyMsgType
            // 
            this.lblShowOnlyMsgType.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblShowOnlyMsgType.BackColor = System.Drawing.Color.Transparent;
            this.lblShowOnlyMsgType.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.lblShowOnlyMsgType.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblShowOnlyMsgType.Location = new System.Drawing.Point(707, 6);
            this.lblShowOnlyMsgType.Margin = new System.Windows.Forms.Padding(3);
            this.lblShowOnlyMsgType.Name = "lblShowOnlyMsgType";
            this.lblShowOnlyMsgType.Size = new System.Drawing.Size(28, 23);
            this.lblShowOnlyMsgType.TabIndex = 13;
            this.lblShowOnlyMsgType.Text = "Vis";
            this.lblShowOnlyMsgType.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // comboBoxShowOnlyMsgType
            // 
            this.comboBoxShowOnlyMsgType.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxShowOnlyMsgType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxShowOnlyMsgType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxShowOnlyMsgType.FormattingEnabled = true;
            this.comboBoxShowOnlyMsgType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.comboBoxShowOnlyMsgType.Location = new System.Drawing.Point(742, 9);
            this.comboBoxShowOnlyMsgType.MaxDropDownItems = 25;
            this.comboBoxShowOnlyMsgType.Name = "comboBoxShowOnlyMsgType";
            this.comboBoxShowOnlyMsgType.Size = new System.Drawing.Size(122, 19);
            this.comboBoxShowOnlyMsgType.TabIndex = 12;
            // 
            // checkBoxShowIncoming
            // 
            this.checkBoxShowIncoming.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowIncoming.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowIncoming.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowIncoming.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowIncoming.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowIncoming.Location = new System.Drawing.Point(449, 6);
            this.checkBoxShowIncoming.Name = "checkBoxShowIncoming";
            this.checkBoxShowIncoming.Size = new System.Drawing.Size(105, 24);
            this.checkBoxShowIncoming.TabIndex = 11;
            this.checkBoxShowIncoming.Text = "Vis &indgående";
            this.checkBoxShowIncoming.UseVisualStyleBackColor = false;
            this.checkBoxShowIncoming.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxShowOutgoing
            // 
            this.checkBoxShowOutgoing.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowOutgoing.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowOutgoing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowOutgoing.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowOutgoing.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowOutgoing.Location = new System.Drawing.Point(353, 6);
            this.checkBoxShowOutgoing.Name = "checkBoxShowOutgoing";
            this.checkBoxShowOutgoing.Size = new System.Drawing.Size(98, 24);
            this.checkBoxShowOutgoing.TabIndex = 9;
            this.checkBoxShowOutgoing.Text = "Vis &udgående";
            this.checkBoxShowOutgoing.UseVisualStyleBackColor = false;
            this.checkBoxShowOutgoing.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxShowOnlyWithoutReceipt
            // 
            this.checkBoxShowOnlyWithoutReceipt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowOnlyWithoutReceipt.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowOnlyWithoutReceipt.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowOnlyWithoutReceipt.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowOnlyWithoutReceipt.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowOnlyWithoutReceipt.Location = new System.Drawing.Point(151, 6);
            this.checkBoxShowOnlyWithoutReceipt.Name = "checkBoxShowOnlyWithoutReceipt";
            this.checkBoxShowOnlyWithoutReceipt.Size = new System.Drawing.Size(214, 24);
            this.checkBoxShowOnlyWithoutReceipt.TabIndex = 5;
            this.checkBoxShowOnlyWithoutReceipt.Text = "Vis kun beskeder uden &kvittering";
            this.checkBoxShowOnlyWithoutReceipt.UseVisualStyleBackColor = false;
            this.checkBoxShowOnlyWithoutReceipt.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelFromDate
            // 
            this.labelFromDate.BackColor = System.Drawing.Color.Transparent;
            this.labelFromDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.labelFromDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelFromDate.Location = new System.Drawing.Point(-4, 7);
            this.labelFromDate.Margin = new System.Windows.Forms.Padding(3);
            this.labelFromDate.Name = "labelFromDate";
            this.labelFromDate.Size = new System.Drawing.Size(23, 23);
            this.labelFromDate.TabIndex = 17;
            this.labelFromDate.Text = "Fra";
            this.labelFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel2
            // 
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 16);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(867, 8);
            this.panel2.TabIndex = 24;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.labelTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(0, 0);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(867, 16);
            this.labelTitle.TabIndex = 23;
            this.labelTitle.Text = "BESKEDER";
            // 
            // MedComViewMessagesControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.listViewMessages);
            this.Controls.Add(this.panelTop);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.labelTitle);
            this.Name = "MedComViewMessagesControl";
            this.Size = new System.Drawing.Size(867, 534);
            this.panel1.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private PrireRel.ObdeRa.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.ListView listViewMessages;
        private System.Windows.Forms.ColumnHeader columnHeaderDate;
        internal System.Windows.Forms.ContextMenu contextMenuMessages;
        internal System.Windows.Forms.MenuItem menuItemCreate;
        internal System.Windows.Forms.MenuItem menuItemDelete;
        internal System.Windows.Forms.MenuItem menuItemPrintList;
        internal System.Windows.Forms.MenuItem menuItemOpen;
        private System.Windows.Forms.MenuItem menuItem5;
        private System.Windows.Forms.MenuItem menuItem3;
        private System.Windows.Forms.MenuItem menuItemShow;
        internal System.Windows.Forms.MenuItem menuItemShowIncoming;
        internal System.Windows.Forms.MenuItem menuItemShowOutgoing;
        internal System.Windows.Forms.MenuItem menuItemShowOnlyWithoutReceipt;
        private System.Windows.Forms.MenuItem menuItem8;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowIncoming;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowOnlyWithoutReceipt;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowOutgoing;
        private System.Windows.Forms.ColumnHeader columnHeaderChildCpr;
        private System.Windows.Forms.ColumnHeader columnHeaderFirstName;
        private System.Windows.Forms.ColumnHeader columnHeaderLastName;
        private System.Windows.Forms.ColumnHeader columnHeaderType;
        private System.Windows.Forms.ColumnHeader columnHeaderSubject;
        private System.Windows.Forms.ColumnHeader columnHeaderPriority;
        private System.Windows.Forms.ColumnHeader columnHeaderStatus;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        internal PrireRel.ObdeRa.Controls.Button buttonCreate;
        internal System.Windows.Forms.MenuItem menuItemOpenChild;
        internal System.Windows.Forms.MenuItem menuItemShowErrorText;
        private PrireRel.ObdeRa.Controls.Label lblShowOnlyMsgType;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxShowOnlyMsgType;
        internal PrireRel.ObdeRa.Controls.Button buttonCreateJournal;
        internal System.Windows.Forms.MenuItem menuItemCreateJournal;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowUnread;
        private System.Windows.Forms.ColumnHeader columnHeaderSender;
        internal System.Windows.Forms.MenuItem menuItemReply;
        internal System.Windows.Forms.MenuItem menuItemShowRead;
        internal System.Windows.Forms.MenuItem menuItemShowUnread;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowRead;
        private System.Windows.Forms.MenuItem menuItem1;
        internal System.Windows.Forms.MenuItem menuItemMarkAsRead;
        internal System.Windows.Forms.MenuItem menuItemMarkAsUnread;
        private System.Windows.Forms.ColumnHeader columnHeaderAddress;
        private System.Windows.Forms.ColumnHeader columnHeaderZip;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerFromDate;
        private PrireRel.ObdeRa.Controls.Label labelFromDate;
        internal PrireRel.ObdeRa.Controls.Button buttonDeleteMessage;
        internal System.Windows.Forms.Panel panel2;
        internal System.Windows.Forms.Label labelTitle;
    }
}
