/*
 * Hosts the message list plus a create button and a show-activity-notifications checkbox, and
 * turns their use into three events for the owner: Create, Open and FilterChanged. The checkbox
 * and the context-menu item of the same name mirror each other, and whichever is used,
 * FilterChanged is raised once with the new state. Opening works from the context menu or by
 * activating list items, and passes the selected MessageObjects along.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.CybeTor.NemSMS.UI.Messages
{
    public class MessagesControl : System.Windows.Forms.UserControl
    {
        public event System.EventHandler<FilterChangedEventArgs> FilterChanged;
        public event System.EventHandler Create;
        public event System.EventHandler<OpenEventArgs> Open;

        public MessagesControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Read live from the checkbox; MessagesUIP reads this rather than the event args, and both
        /// toggle paths set the checkbox before raising FilterChanged.
        /// </summary>
        public bool ShowActivityNotifications => checkBoxShowActivityNotifications.Checked;
        /// <summary>
        /// Keeps the menu item's check mark in step with the checkbox before notifying listeners.
        /// </summary>
        private void checkBoxShowActivityNotifications_CheckedChanged(object sender, System.EventArgs e)
        {
            menuItemShowActicityNotifications.Checked = checkBoxShowActivityNotifications.Checked;
            this.OnFilterChanged(new FilterChangedEventArgs(checkBoxShowActivityNotifications.Checked));

        }

        private void menuItemShowActicityNotifications_Click(object sender, System.EventArgs e)
        {
            // Detached while the checkbox is set in code, because its handler would otherwise also
            // raise FilterChanged and listeners would refresh twice; it is reattached before the
            // single raise below.
            this.checkBoxShowActivityNotifications.CheckedChanged -= new System.EventHandler(this.checkBoxShowActivityNotifications_CheckedChanged);

            menuItemShowActicityNotifications.Checked = !menuItemShowActicityNotifications.Checked;
            checkBoxShowActivityNotifications.Checked = menuItemShowActicityNotifications.Checked;

            this.checkBoxShowActivityNotifications.CheckedChanged += new System.EventHandler(this.checkBoxShowActivityNotifications_CheckedChanged);
            this.OnFilterChanged(new FilterChangedEventArgs(checkBoxShowActivityNotifications.Checked));
        }

        protected virtual void OnFilterChanged(FilterChangedEventArgs e)
        {
            this.FilterChanged?.Invoke(this, e);
        }

        private void menuItemCreate_Click(object sender, System.EventArgs e)
        {
            OnCreate(EventArgs.Empty);
        }

        protected virtual void OnCreate(System.EventArgs e)
        {
            Create?.Invoke(this, e);
        }

        private void menuItemOpen_Click(object sender, System.EventArgs e)
        {
            OnOpen(new OpenEventArgs(listViewMessages.SelectedObjectsOfType<MessageObject>()));
        }

        protected virtual void OnOpen(OpenEventArgs e)
        {
            Open?.Invoke(this, e);
        }

        /// <summary>
        /// Item activation opens the same selection as the Open menu item.
        /// </summary>
        private void listViewMessages_ItemActivate(object sender, System.EventArgs e)
        {
            OnOpen(new OpenEventArgs(listViewMessages.SelectedObjectsOfType<MessageObject>()));
        }

        /// <summary>
        /// Raises Create directly with the click's own EventArgs rather than going through
        /// OnCreate.
        /// </summary>
        private void buttonCreate_Click(object sender, System.EventArgs e)
        {
            Create?.Invoke(this, e);
        }

        private IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Column header texts set here are matched in lower case by
        /// MessagesListViewFormat.Populate, so renaming one, e.g. "Dato", makes that column show
        /// "?". The checkbox's CheckedChanged subscription made here is the one
        /// menuItemShowActicityNotifications_Click detaches and reattaches.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MessagesControl));
            this.buttonCreate = new PrireRel.Controls.Button();
            this.checkBoxShowActivityNotifications = new PrireRel.Controls.CheckBox();
            this.listViewMessages = new PrireRel.Controls.ListView();
            this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderReceiver = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderUser = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderBookingId = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderText = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderAttachments = new System.Windows.Forms.ColumnHeader();
            this.contextMenuMessages = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemSplitter = new System.Windows.Forms.MenuItem();
            this.menuItemShowActicityNotifications = new System.Windows.Forms.MenuItem();
            this.SuspendLayout();
            // 
            // buttonCreate
            // 
            this.buttonCreate.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.Location = new System.Drawing.Point(8, 312);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(78, 20);
            this.buttonCreate.TabIndex = 7;
            this.buttonCreate.Text = "&Ny besked";
            this.buttonCreate.UseVisualStyleBackColor = false;
            this.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            // 
            // checkBoxShowActivityNotifications
            // 
            this.checkBoxShowActivityNotifications.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.checkBoxShowActivityNotifications.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowActivityNotifications.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowActivityNotifications.Font = new System.Drawing.Font("Verdana", 8F);
            this.checkBoxShowActivityNotifications.Location = new System.Drawing.Point(703, 310);
            this.checkBoxShowActivityNotifications.Name = "checkBoxShowActivityNotifications";
            this.checkBoxShowActivityNotifications.Size = new System.Drawing.Size(160, 24);
            this.checkBoxShowActivityNotifications.TabIndex = 6;
            this.checkBoxShowActivityNotifications.Text = "&Vis aftale-notifikationer";
            this.checkBoxShowActivityNotifications.UseVisualStyleBackColor = false;
            this.checkBoxShowActivityNotifications.CheckedChanged += new System.EventHandler(this.checkBoxShowActivityNotifications_CheckedChanged);
            // 
            // listViewMessages
            // 
            this.listViewMessages.AllowColumnReorder = true;
            this.listViewMessages.AllowColumnSort = true;
            this.listViewMessages.AllowColumnToggling = true;
            this.listViewMessages.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewMessages.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewMessages.Anchor = (AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom) 
            | AnchorStyles.Left) 
            | AnchorStyles.Right));
            this.listViewMessages.CheckChangeOnDoubleClick = true;
            this.listViewMessages.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMessages.CheckedDataObjects")));
            this.listViewMessages.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderDate,
            this.columnHeaderReceiver,
            this.columnHeaderStatus,
            this.columnHeaderType,
            this.columnHeaderUser,
            this.columnHeaderBookingId,
            this.columnHeaderText,
            this.columnHeaderAttachments});
            this.listViewMessages.ConfigName = "Messages";
            this.listViewMessages.ContextMenu = this.contextMenuMessages;
            this.listViewMessages.DataList = null;
            this.listViewMessages.DefaultSortedColumnIndex = 0;
            this.listViewMessages.EnableSearch = false;
            this.listViewMessages.FitToPage = false;
            this.listViewMessages.Font = new System.Drawing.Font("Verdana", 8F);
            this.listViewMessages.FullRowSelect = true;
            this.listViewMessages.GridLines = true;
            this.listViewMessages.HideSelection = false;
            this.listViewMessages.ListViewFormat = null;
            this.listViewMessages.Location = new System.Drawing.Point(0, 0);
            this.listViewMessages.Name = "listViewMessages";
            this.listViewMessages.SelectedDataObject = null;
            this.listViewMessages.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMessages.SelectedDataObjects")));
            this.listViewMessages.Size = new System.Drawing.Size(871, 306);
            this.listViewMessages.Sorting = System.Windows.Forms.SortOrder.Descending;
            this.listViewMessages.StatusMessageHandler = null;
            this.listViewMessages.TabIndex = 3;
            this.listViewMessages.Title = "";
            this.listViewMessages.UseColoredList = false;
            this.listViewMessages.UseCompatibleStateImageBehavior = false;
            this.listViewMessages.View = System.Windows.Forms.View.Details;
            this.listViewMessages.ItemActivate += new System.EventHandler(this.listViewMessages_ItemActivate);
            // 
            // columnHeaderDate
            // 
            this.columnHeaderDate.Text = "Dato";
            this.columnHeaderDate.Width = 110;
            // 
            // columnHeaderReceiver
            // 
            this.columnHeaderReceiver.Text = "Modtager";
            this.columnHeaderReceiver.Width = 90;
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 50;
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.Text = "Type";
            this.columnHeaderType.Width = 80;
            // 
            // columnHeaderUser
            // 
            this.columnHeaderUser.Text = "Bruger";
            this.columnHeaderUser.Width = 110;
            // 
            // columnHeaderBookingId
            // 
            this.columnHeaderBookingId.Text = "AftaleID";
            // 
            // columnHeaderText
            // 
            this.columnHeaderText.Text = "Emne";
            this.columnHeaderText.Width = 280;
            // 
            // columnHeaderAttachments
            // 
            this.columnHeaderAttachments.Text = "Vedhæftede filer";
            this.columnHeaderAttachments.Width = 80;
            // 
            // contextMenuMessages
            // 
            this.contextMenuMessages.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemSplitter,
            this.menuItemShowActicityNotifications});
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "&Åbn";
            this.menuItemOpen.Click += new System.EventHandler(this.menuItemOpen_Click);
            // 
            // menuItemCreate
            // 
            this.menuItemCreate.Index = 1;
            this.menuItemCreate.Text = "&Opret ny";
            this.menuItemCreate.Click += new System.EventHandler(this.menuItemCreate_Click);
            // 
            // menuItemSplitter
            // 
            this.menuItemSplitter.Index = 2;
            this.menuItemSplitter.Text = "-";
            // 
            // menuItemShowActicityNotifications
            // 
            this.menuItemShowActicityNotifications.Index = 3;
            this.menuItemShowActicityNotifications.Text = "&Vis aftale-notifikationer";
            this.menuItemShowActicityNotifications.Click += new System.EventHandler(this.menuItemShowActicityNotifications_Click);
            // 
            // MessagesControl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            this.Controls.Add(this.buttonCreate);
            this.Controls.Add(this.checkBoxShowActivityNotifications);
            this.Controls.Add(this.listViewMessages);
            this.Name = "MessagesControl";
            this.Size = new System.Drawing.Size(871, 338);
            this.ResumeLayout(false);

        }

        internal PrireRel.Controls.Button buttonCreate;
        internal PrireRel.Controls.CheckBox checkBoxShowActivityNotifications;
        internal System.Windows.Forms.ContextMenu contextMenuMessages;
        internal System.Windows.Forms.MenuItem menuItemOpen;
        internal System.Windows.Forms.MenuItem menuItemCreate;
        internal System.Windows.Forms.MenuItem menuItemSplitter;
        internal System.Windows.Forms.MenuItem menuItemShowActicityNotifications;
        private System.Windows.Forms.ColumnHeader columnHeaderDate;
        private System.Windows.Forms.ColumnHeader columnHeaderReceiver;
        private System.Windows.Forms.ColumnHeader columnHeaderStatus;
        private System.Windows.Forms.ColumnHeader columnHeaderType;
        private System.Windows.Forms.ColumnHeader columnHeaderUser;
        private System.Windows.Forms.ColumnHeader columnHeaderBookingId;
        private System.Windows.Forms.ColumnHeader columnHeaderText;
        private System.Windows.Forms.ColumnHeader columnHeaderAttachments;
        /// <summary>
        /// Public so MessagesUIP can move it below the tab title and fill it with rows.
        /// </summary>
        public PrireRel.Controls.ListView listViewMessages;
    }
}
