/*
 * A WinForms user control that shows a child's activities in a sortable detail list next to a
 * left-hand button panel. It does not load or change data itself. Button clicks, row activation
 * and Alt+Enter raise the Create, Remove, Edit and OpenActivity events for the hosting code to
 * handle, and the host fills and reads the list through CLV. Changes to the selection turn the
 * Remove button on or off. Printing sends either the selected activities or the whole list.
 */
namespace PrireRel.ObdeRa.Activity.UI.ViewActivities
{
    using System;
    using System.Windows.Forms;
    using DL = PrireRel.ObdeRa.Activity.DL;
    using UI = PrireRel.ObdeRa.Activity.UI;
    using PrireRel.Controls;
    using PrireRel.ObdeRa.Controls;
    using static PrireRel.ObdeRa.Framework.Statics;
    using System.Collections.Generic;
    using PrireRel.Controls.Interfaces;

    public class ctrlViewActivitiesChild : UserControl
    {
        internal PrireRel.ObdeRa.Controls.Button buttonCreateBooking;
        internal PrireRel.ObdeRa.Controls.Button buttonRemoveBooking;
        private PrireRel.ObdeRa.Controls.ListView cleverListView1;
        internal System.Windows.Forms.Panel panelNavigation;
        internal int panelDateSelectionOriginalHeight = 0;

        private System.ComponentModel.Container components = null;
        private ColumnHeader columnHeaderDate;
        private ColumnHeader columnHeaderStartTime;
        private ColumnHeader columnHeaderEndTime;
        private ColumnHeader columnHeaderType;
        private ColumnHeader columnHeaderStatus;
        private ColumnHeader columnHeaderHealthCarePerson;
        private ColumnHeader columnHeaderNote;
        private ColumnHeader columnHeaderLocalArea;
        private ColumnHeader columnHeaderModified;
        internal event System.EventHandler Create;
        internal event System.EventHandler Edit;
        internal event System.EventHandler Remove;
        internal event EventHandler RequestRefresh;
        internal event EventHandler OpenActivity;
        private ContextMenu contextMenu1;
        internal PrireRel.ObdeRa.Controls.Button buttonActivitiesPrint;
        private ColumnHeader columnHeaderChildFamilyCategory;

        public ctrlViewActivitiesChild()
        {
            InitializeComponent();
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
        /// Gives the host the list to fill. Removal and printing read the current selection back
        /// from this same list.
        /// </summary>
        public PrireRel.ObdeRa.Controls.ListView CLV
        {
            get { return cleverListView1; }
        }

        private void InitializeComponent()
        {
            this.panelNavigation = new System.Windows.Forms.Panel();
            this.buttonActivitiesPrint = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateBooking = new PrireRel.ObdeRa.Controls.Button();
            this.buttonRemoveBooking = new PrireRel.ObdeRa.Controls.Button();
            this.cleverListView1 = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStartTime = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderEndTime = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderHealthCarePerson = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNote = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLocalArea = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderModified = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.columnHeaderChildFamilyCategory = new System.Windows.Forms.ColumnHeader();
            this.panelNavigation.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelNavigation
            // 
            this.panelNavigation.BackColor = System.Drawing.Color.White;
            this.panelNavigation.Controls.Add(this.buttonActivitiesPrint);
            this.panelNavigation.Controls.Add(this.buttonCreateBooking);
            this.panelNavigation.Controls.Add(this.buttonRemoveBooking);
            this.panelNavigation.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelNavigation.Location = new System.Drawing.Point(0, 0);
            this.panelNavigation.Name = "panelNavigation";
            this.panelNavigation.Size = new System.Drawing.Size(96, 328);
            this.panelNavigation.TabIndex = 0;
            // 
            // buttonActivitiesPrint
            // 
            this.buttonActivitiesPrint.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonActivitiesPrint.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonActivitiesPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonActivitiesPrint.Location = new System.Drawing.Point(8, 60);
            this.buttonActivitiesPrint.Name = "buttonActivitiesPrint";
            this.buttonActivitiesPrint.Size = new System.Drawing.Size(76, 20);
            this.buttonActivitiesPrint.TabIndex = 7;
            this.buttonActivitiesPrint.Text = "Udskriv";
            this.buttonActivitiesPrint.UseVisualStyleBackColor = false;
            this.buttonActivitiesPrint.Click += new System.EventHandler(this.buttonActivitiesPrint_Click);
            // 
            // buttonCreateBooking
            // 
            this.buttonCreateBooking.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonCreateBooking.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateBooking.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateBooking.Location = new System.Drawing.Point(8, 8);
            this.buttonCreateBooking.Name = "buttonCreateBooking";
            this.buttonCreateBooking.Size = new System.Drawing.Size(76, 20);
            this.buttonCreateBooking.TabIndex = 0;
            this.buttonCreateBooking.Text = "&Opret";
            this.buttonCreateBooking.UseVisualStyleBackColor = false;
            this.buttonCreateBooking.Click += new System.EventHandler(this.buttonCreateBooking_Click);
            // 
            // buttonRemoveBooking
            // 
            this.buttonRemoveBooking.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonRemoveBooking.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRemoveBooking.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonRemoveBooking.Location = new System.Drawing.Point(8, 34);
            this.buttonRemoveBooking.Name = "buttonRemoveBooking";
            this.buttonRemoveBooking.Size = new System.Drawing.Size(76, 20);
            this.buttonRemoveBooking.TabIndex = 1;
            this.buttonRemoveBooking.Text = "&Slet";
            this.buttonRemoveBooking.UseVisualStyleBackColor = false;
            this.buttonRemoveBooking.Click += new System.EventHandler(this.buttonRemoveBooking_Click);
            // 
            // cleverListView1
            // 
            this.cleverListView1.AllowColumnReorder = true;
            this.cleverListView1.AllowColumnSort = true;
            this.cleverListView1.AllowColumnToggling = false;
            this.cleverListView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cleverListView1.CheckChangeOnDoubleClick = true;
            this.cleverListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderDate,
            this.columnHeaderStartTime,
            this.columnHeaderEndTime,
            this.columnHeaderType,
            this.columnHeaderStatus,
            this.columnHeaderHealthCarePerson,
            this.columnHeaderModified,
            this.columnHeaderLocalArea,
            this.columnHeaderChildFamilyCategory,
            this.columnHeaderNote});
            this.cleverListView1.ConfigName = "activity_list_child";
            this.cleverListView1.ContextMenu = this.contextMenu1;
            this.cleverListView1.DefaultSortedColumnIndex = 0;
            this.cleverListView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cleverListView1.EnableSearch = false;
            this.cleverListView1.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListView1.ForeColor = System.Drawing.Color.Black;
            this.cleverListView1.FullRowSelect = true;
            this.cleverListView1.GridLines = true;
            this.cleverListView1.Location = new System.Drawing.Point(96, 0);
            this.cleverListView1.Name = "cleverListView1";
            this.cleverListView1.Size = new System.Drawing.Size(823, 328);
            this.cleverListView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListView1.StatusMessageHandler = null;
            this.cleverListView1.TabIndex = 1;
            this.cleverListView1.UseColoredList = false;
            this.cleverListView1.UseCompatibleStateImageBehavior = false;
            this.cleverListView1.View = System.Windows.Forms.View.Details;
            this.cleverListView1.ItemActivate += new System.EventHandler(this.cleverListView1_ItemActivate);
            this.cleverListView1.StatusMessageOutput += new PrireRel.Controls.ListView.StatusMessageOutputEventHandler(this.cleverListView1_StatusMessageOutput);
            this.cleverListView1.SelectedIndexChanged += new System.EventHandler(this.cleverListView1_SelectedIndexChanged);
            // 
            // columnHeaderDate
            // 
            this.columnHeaderDate.Text = "Dato";
            this.columnHeaderDate.Width = 75;
            // 
            // columnHeaderStartTime
            // 
            this.columnHeaderStartTime.Text = "Start";
            // 
            // columnHeaderEndTime
            // 
            this.columnHeaderEndTime.Text = "Slut";
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.Text = "Type";
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            // 
            // columnHeaderHealthCarePerson
            // 
            this.columnHeaderHealthCarePerson.Text = "Fagperson";
            this.columnHeaderHealthCarePerson.Width = 101;
            // 
            // columnHeaderModified
            // 
            this.columnHeaderModified.Text = "Ændret";
            this.columnHeaderModified.Width = 160;
            // 
            // columnHeaderNote
            // 
            this.columnHeaderNote.Text = "Notat";
            this.columnHeaderNote.Width = 238;
            // 
            // columnHeaderLocalArea
            // 
            this.columnHeaderLocalArea.Text = "Lokalområde";
            this.columnHeaderLocalArea.Width = 106;
            // 
            // columnHeaderChildFamilyCategory
            // 
            this.columnHeaderChildFamilyCategory.Text = "Kategori";
            // 
            // ctrlViewActivitiesChild
            // 
            this.Controls.Add(this.cleverListView1);
            this.Controls.Add(this.panelNavigation);
            this.Name = "ctrlViewActivitiesChild";
            this.Size = new System.Drawing.Size(919, 328);
            this.panelNavigation.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Passes the list's status text on to the shared status message handler.
        /// </summary>
        private void cleverListView1_StatusMessageOutput(string s)
        {
            TMCStatusMessageHandler.Info(s, false);
        }

        private void buttonCreateBooking_Click(object sender, EventArgs e)
        {
            // The event is raised without a null check, so a host must subscribe to Create before
            // this button can be clicked.
            Create(this, null);
        }

        private void buttonRemoveBooking_Click(object sender, EventArgs e)
        {
            // Remove is raised only when at least one row is selected. The host reads which rows
            // are selected through CLV.
            if (CLV.SelectedItems.Count > 0)
            {
                Remove(this, null);
            }
        }
        private void comboBoxActivityStatus_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                RequestRefresh(this, null);
            }
            catch (Exception)
            { }
        }

        /// <summary>
        /// Enables Remove when the list has a selection and disables it when the selection is
        /// empty. It runs on every selection change, so the button follows the list.
        /// </summary>
        private void updateButtons()
        {
            if (CLV.SelectedItems.Count == 0)
            {
                buttonRemoveBooking.Enabled = false;

            }
            else
            {

                buttonRemoveBooking.Enabled = true;

            }
        }
        private void cleverListView1_SelectedIndexChanged(object sender, EventArgs e)
        {
            updateButtons();
        }
        /// <summary>
        /// Activating a row raises Edit, which, like Create, needs a subscriber. The host finds the
        /// activated row through CLV.
        /// </summary>
        private void cleverListView1_ItemActivate(object sender, EventArgs e)
        {
            Edit(this, null);
        }

        private void comboBoxHealthCarePerson_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                RequestRefresh(this, null);
            }
            catch (Exception)
            { }
        }

        private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                RequestRefresh(this, null);
            }
            catch (Exception)
            { }
        }

        private void button1_Click(object sender, EventArgs e)
        {
            this.cleverListView1.Print("", "Aktivitetsoversigt", true, true);
        }

        private void buttonActivitiesPrint_Click(object sender, EventArgs e)
        {
            // A selection narrows the printout. For example, with 3 of 10 rows selected, the 3
            // selected activities are printed; with none selected, all 10 are printed.
            if (this.cleverListView1.SelectedItems.Count > 0)
            {
                PrireRel.ObdeRa.Print.PrintHelper.PrintActivities(this.cleverListView1.SelectedObjectsOfType<DL.ActivityObject>());
            }
            else
            {
                PrireRel.ObdeRa.Print.PrintHelper.PrintActivities(this.cleverListView1.ObjectsOfType<DL.ActivityObject>());
            }
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // Alt+Enter is caught here at the command-key stage, before the focused child control
            // handles it. Returning true marks the key as handled, and every other key goes on to
            // the base class.
            if (keyData == (Keys.Alt | Keys.Enter))
            {
                OnOpenActivity(new EventArgs());
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }
        protected virtual void OnOpenActivity(System.EventArgs e)
        {
            // The delegate is copied into a local first, so a handler that unsubscribes after the
            // null check cannot make the call fail.
            EventHandler handler = OpenActivity;
            if (handler != null)
            {
                handler(this, e);
            }
        }
    }
}
