/*
 * Shows a person's messages in a sortable list beside a left-hand panel holding the create button,
 * and turns the button click and row activation into the Create and Open events. The owning code
 * enables the button, binds the list and reads the selection itself, because neither event carries
 * the chosen row.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.NemSMS.UI.Messages
{
    /// <summary>
    /// The messages tab of a child's or parent's record: the service messages (NemSMS) and digital
    /// post sent about the person, and a button to write a new one. It raises Create and Open for
    /// the function to handle.
    /// </summary>
    public class MessagesControl : UserControl
    {
        private System.ComponentModel.Container components = null;
        private System.Windows.Forms.Panel panelNavigation;
        internal PrireRel.ObdeRa.Controls.Button buttonCreate;
        internal PrireRel.ObdeRa.Controls.ListView listViewMessages;
        private System.Windows.Forms.ColumnHeader columnHeaderDate;
        private System.Windows.Forms.ColumnHeader columnHeaderRecipient;
        private System.Windows.Forms.ColumnHeader columnHeaderType;
        private System.Windows.Forms.ColumnHeader columnHeaderSubject;
        private System.Windows.Forms.ColumnHeader columnHeaderStatus;
        private System.Windows.Forms.ColumnHeader columnHeaderUser;

        /// <summary>
        /// Both events are raised with this control as sender and empty arguments, so an Open
        /// listener has to take the selected item from the list.
        /// </summary>
        public event EventHandler Create;
        public event EventHandler Open;

        public MessagesControl()
        {
            InitializeComponent();
        }

        private void buttonCreate_Click(object sender, EventArgs e)
        {
            // Raised only when something has subscribed; with no listener a click does nothing.
            if (Create != null)
            {
                Create(this, EventArgs.Empty);
            }
        }

        private void listViewMessages_ItemActivate(object sender, EventArgs e)
        {
            if (Open != null)
            {
                Open(this, EventArgs.Empty);
            }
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
        /// The list format picks each cell by the lower-cased header text, so renaming a header
        /// such as "Dato" or "Status" turns that column into "?". The list is added before the
        /// panel because docking runs in reverse z-order, so the panel takes its left strip first
        /// and the list fills the rest.
        /// </summary>
        private void InitializeComponent()
        {
            this.panelNavigation = new System.Windows.Forms.Panel();
            this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            this.listViewMessages = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderRecipient = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderSubject = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderUser = new System.Windows.Forms.ColumnHeader();
            this.panelNavigation.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelNavigation
            // 
            this.panelNavigation.BackColor = System.Drawing.Color.White;
            this.panelNavigation.Controls.Add(this.buttonCreate);
            this.panelNavigation.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelNavigation.Location = new System.Drawing.Point(0, 0);
            this.panelNavigation.Name = "panelNavigation";
            this.panelNavigation.Size = new System.Drawing.Size(96, 328);
            this.panelNavigation.TabIndex = 0;
            // 
            // buttonCreate
            // 
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.Location = new System.Drawing.Point(8, 8);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(76, 20);
            this.buttonCreate.TabIndex = 0;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            this.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            // 
            // listViewMessages
            // 
            this.listViewMessages.AllowColumnReorder = true;
            this.listViewMessages.AllowColumnSort = true;
            this.listViewMessages.AllowColumnToggling = false;
            this.listViewMessages.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewMessages.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.listViewMessages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.listViewMessages.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderDate,
            this.columnHeaderRecipient,
            this.columnHeaderType,
            this.columnHeaderSubject,
            this.columnHeaderStatus,
            this.columnHeaderUser});
            this.listViewMessages.ConfigName = "messages_list";
            this.listViewMessages.DefaultSortedColumnIndex = 0;
            this.listViewMessages.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewMessages.EnableSearch = false;
            this.listViewMessages.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewMessages.ForeColor = System.Drawing.Color.Black;
            this.listViewMessages.FullRowSelect = true;
            this.listViewMessages.GridLines = true;
            this.listViewMessages.Location = new System.Drawing.Point(96, 0);
            this.listViewMessages.Name = "listViewMessages";
            this.listViewMessages.Size = new System.Drawing.Size(823, 328);
            this.listViewMessages.Sorting = System.Windows.Forms.SortOrder.Descending;
            this.listViewMessages.StatusMessageHandler = null;
            this.listViewMessages.TabIndex = 1;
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
            // columnHeaderRecipient
            // 
            this.columnHeaderRecipient.Text = "Modtager";
            this.columnHeaderRecipient.Width = 90;
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.Text = "Type";
            this.columnHeaderType.Width = 80;
            // 
            // columnHeaderSubject
            // 
            this.columnHeaderSubject.Text = "Emne";
            this.columnHeaderSubject.Width = 300;
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 70;
            // 
            // columnHeaderUser
            // 
            this.columnHeaderUser.Text = "Bruger";
            this.columnHeaderUser.Width = 70;
            // 
            // MessagesControl
            // 
            this.Controls.Add(this.listViewMessages);
            this.Controls.Add(this.panelNavigation);
            this.Name = "MessagesControl";
            this.Size = new System.Drawing.Size(919, 328);
            this.panelNavigation.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
