/*
 * Shows booking notifications in a list view above a bottom button panel, and turns user actions
 * into events instead of acting on the data itself. The Delete button and Delete menu item raise
 * Delete, while item activation and the Open menu item raise Open, each with the
 * BookingNotificationObjects selected at that moment. The Cancel button raises Cancel. The owner
 * fills listViewMain and subscribes to the events; apart from its child controls the control keeps
 * no state of its own.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.ObdeRa.Framework;
using PrireRel.Controls;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Activity.UI.NotificationList
{

    public class NotificationListControl : UserControl
    {
        private System.ComponentModel.Container components = null;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderCpr;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderDateTime;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderBookingStatus;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderSender;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderReciever;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderType;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderStatus;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderSendDate;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderRetriesLeft;
        /// <summary>
        /// Internal so the owning function can bind or populate it directly; its column header
        /// texts are what the view format matches on.
        /// </summary>
        internal Controls.ListView listViewMain;
        private Controls.Panel panel1;
        private Controls.Button buttonCancel;
        private Controls.Button buttonOk;
        private Controls.Button buttonDelete;
        private ContextMenu contextMenu1;
        private MenuItem menuItemOpen;
        private MenuItem menuItemDelete;

        public event EventHandler Cancel;
        public event EventHandler<DeleteEventArgs> Delete;
        public event EventHandler<OpenEventArgs> Open;

        public NotificationListControl()
        {
            InitializeComponent();
        }

        private void buttonCancel_Click(object sender, System.EventArgs e)
        {
            OnCancel();
        }

        /// <summary>
        /// Raises Cancel with empty arguments; with no subscribers it does nothing.
        /// </summary>
        public virtual void OnCancel()
        {
            if (Cancel != null)
            {
                Cancel(this, EventArgs.Empty);
            }
        }

        public virtual void OnDelete(DeleteEventArgs e)
        {
            if (Delete != null)
            {
                this.Delete(this, e);
            }
        }

        private void buttonDelete_Click(object sender, EventArgs e)
        {
            // The selection is read at click time and handed on as is; the actual removal is left
            // to whoever handles Delete.
            OnDelete(new DeleteEventArgs(this.listViewMain.SelectedObjectsOfType<BookingNotificationObject>()));
        }

        private void listViewMain_ItemActivate(object sender, EventArgs e)
        {
            // Same payload as the Open menu item, so double-click or Enter on a row and the menu
            // behave alike.
            OnOpen(new OpenEventArgs(this.listViewMain.SelectedObjectsOfType<BookingNotificationObject>()));
        }

        public virtual void OnOpen(OpenEventArgs e)
        {
            if (Open != null)
            {
                this.Open(this, e);
            }
        }

        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            OnOpen(new OpenEventArgs(this.listViewMain.SelectedObjectsOfType<BookingNotificationObject>()));
        }

        /// <summary>
        /// Both items are enabled only while at least one row is selected, so Open and Delete from
        /// this menu need a selection.
        /// </summary>
        private void contextMenu1_Popup(object sender, EventArgs e)
        {
            menuItemOpen.Enabled = this.listViewMain.SelectedItems.Count > 0;
            menuItemDelete.Enabled = this.listViewMain.SelectedItems.Count > 0;
        }

        private void menuItemDelete_Click(object sender, EventArgs e)
        {
            OnDelete(new DeleteEventArgs(this.listViewMain.SelectedObjectsOfType<BookingNotificationObject>()));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Header Text values set here are lower-cased and compared by
        /// NotificationListViewFormat.Populate, so changing one leaves that column with no cell;
        /// widths and order are only layout.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(NotificationListControl));
            this.ColumnHeaderCpr = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderDateTime = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderBookingStatus = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderSender = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderReciever = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderSendDate = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderRetriesLeft = new System.Windows.Forms.ColumnHeader();
            this.listViewMain = new PrireRel.ObdeRa.Controls.ListView();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonDelete = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonOk = new PrireRel.ObdeRa.Controls.Button();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ColumnHeaderCpr
            // 
            this.ColumnHeaderCpr.Text = "CPR";
            this.ColumnHeaderCpr.Width = 142;
            // 
            // ColumnHeaderDateTime
            // 
            this.ColumnHeaderDateTime.Text = "Dato/Tid";
            this.ColumnHeaderDateTime.Width = 109;
            // 
            // ColumnHeaderBookingStatus
            // 
            this.ColumnHeaderBookingStatus.Text = "Aftalestatus";
            this.ColumnHeaderBookingStatus.Width = 80;
            // 
            // ColumnHeaderSender
            // 
            this.ColumnHeaderSender.Text = "Afsender";
            this.ColumnHeaderSender.Width = 72;
            // 
            // ColumnHeaderReciever
            // 
            this.ColumnHeaderReciever.Text = "Modtager";
            this.ColumnHeaderReciever.Width = 71;
            // 
            // ColumnHeaderType
            // 
            this.ColumnHeaderType.Text = "Type";
            this.ColumnHeaderType.Width = 48;
            // 
            // ColumnHeaderStatus
            // 
            this.ColumnHeaderStatus.Text = "Status";
            this.ColumnHeaderStatus.Width = 50;
            // 
            // ColumnHeaderSendDate
            // 
            this.ColumnHeaderSendDate.Text = "Afsendt d.";
            this.ColumnHeaderSendDate.Width = 84;
            // 
            // ColumnHeaderRetriesLeft
            // 
            this.ColumnHeaderRetriesLeft.Text = "Antal forsøg tilbage";
            this.ColumnHeaderRetriesLeft.Width = 159;
            // 
            // listViewMain
            // 
            this.listViewMain.AllowColumnReorder = true;
            this.listViewMain.AllowColumnSort = true;
            this.listViewMain.AllowColumnToggling = false;
            this.listViewMain.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewMain.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewMain.CheckChangeOnDoubleClick = true;
            this.listViewMain.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMain.CheckedDataObjects")));
            this.listViewMain.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeaderCpr,
            this.ColumnHeaderDateTime,
            this.ColumnHeaderBookingStatus,
            this.ColumnHeaderSender,
            this.ColumnHeaderReciever,
            this.ColumnHeaderType,
            this.ColumnHeaderStatus,
            this.ColumnHeaderSendDate,
            this.ColumnHeaderRetriesLeft});
            this.listViewMain.ConfigName = "M212B";
            this.listViewMain.DataList = null;
            this.listViewMain.DefaultSortedColumnIndex = 0;
            this.listViewMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewMain.EnableSearch = false;
            this.listViewMain.FitToPage = false;
            this.listViewMain.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewMain.ForeColor = System.Drawing.Color.Black;
            this.listViewMain.FullRowSelect = true;
            this.listViewMain.GridLines = true;
            this.listViewMain.HideSelection = false;
            this.listViewMain.ListViewFormat = null;
            this.listViewMain.Location = new System.Drawing.Point(0, 0);
            this.listViewMain.Name = "listViewMain";
            this.listViewMain.SelectedDataObject = null;
            this.listViewMain.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMain.SelectedDataObjects")));
            this.listViewMain.Size = new System.Drawing.Size(824, 424);
            this.listViewMain.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewMain.StatusMessageHandler = null;
            this.listViewMain.TabIndex = 0;
            this.listViewMain.Title = "";
            this.listViewMain.UseColoredList = false;
            this.listViewMain.UseCompatibleStateImageBehavior = false;
            this.listViewMain.View = System.Windows.Forms.View.Details;
            this.listViewMain.ItemActivate += new System.EventHandler(this.listViewMain_ItemActivate);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.buttonDelete);
            this.panel1.Controls.Add(this.buttonCancel);
            this.panel1.Controls.Add(this.buttonOk);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 424);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(824, 32);
            this.panel1.TabIndex = 2;
            // 
            // buttonDelete
            // 
            this.buttonDelete.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDelete.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDelete.Location = new System.Drawing.Point(3, 8);
            this.buttonDelete.Name = "buttonDelete";
            this.buttonDelete.Size = new System.Drawing.Size(64, 20);
            this.buttonDelete.TabIndex = 4;
            this.buttonDelete.Text = "&Slet";
            this.buttonDelete.UseVisualStyleBackColor = false;
            this.buttonDelete.Click += new System.EventHandler(this.buttonDelete_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(756, 8);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 6;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // buttonOk
            // 
            this.buttonOk.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOk.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOk.Location = new System.Drawing.Point(684, 8);
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.Size = new System.Drawing.Size(64, 20);
            this.buttonOk.TabIndex = 5;
            this.buttonOk.Text = "&Ok";
            this.buttonOk.UseVisualStyleBackColor = false;
            this.buttonOk.Visible = false;
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemDelete});
            this.contextMenu1.Popup += new System.EventHandler(this.contextMenu1_Popup);
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.DefaultItem = true;
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "&Åbn";
            this.menuItemOpen.Click += new System.EventHandler(this.menuItemOpen_Click);
            // 
            // menuItemDelete
            // 
            this.menuItemDelete.Index = 1;
            this.menuItemDelete.Text = "&Slet";
            this.menuItemDelete.Click += new System.EventHandler(this.menuItemDelete_Click);
            // 
            // NotificationListControl
            // 
            this.Controls.Add(this.listViewMain);
            this.Controls.Add(this.panel1);
            this.Name = "NotificationListControl";
            this.Size = new System.Drawing.Size(824, 456);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
