/*
 * Lists the relations of one entity in a WinForms control and turns user actions on them into
 * events that a host handles. The constructor takes the entity, rebuilds the list columns for its
 * entity type, shows or hides buttons and menu items for that type, then sets the starting enabled
 * state. Buttons, row activation and most context menu items each raise one of the public events,
 * and several menu items go through a button's PerformClick so they share that button's selection
 * check. Selection changes keep the open and remove buttons in step. Each context menu popup works
 * out item enablement again from the current selection and from the display mode the host has set.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Relation.UI.ManageRelation
{
    public class ctrlManageRelation : UserControl
    {
        /// <summary>
        /// Written only through DisplayMode and read only when the context menu pops up, where only
        /// master mode can turn on mail merge and statistics.
        /// </summary>
        private ManageRelationUIP.enumDisplayMode displayMode;
        private PrireRel.ObdeRa.Controls.Button ButtonClassPupilShowChosen;
        private PrireRel.ObdeRa.Controls.Button ButtonClassPupilDisassociate;
        private PrireRel.ObdeRa.Controls.Button buttonAssociate;
        /// <summary>
        /// The row count in SelectedItems drives every enablement and guard check in this control,
        /// and SelectedObjectsOfType supplies the EntityRelationObject rows for the popup and for
        /// continuation notes.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView CleverListViewClassPupilAssociate;
        /// <summary>
        /// These designer columns are added in InitializeComponent, but SetupListViewColumns clears
        /// the list's columns in the constructor, so they are not shown afterwards.
        /// </summary>
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociateCpr;
        internal System.Windows.Forms.ColumnHeader ColumnlHeaderPupilAssociateFirstname;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociateLastname;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociateAdress;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociatePhone;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociateClassLevel;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociateClassBranch;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderPupilAssociateLastBooking;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ContextMenu contextMenu1;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.MenuItem menuItem2;
        private System.Windows.Forms.MenuItem menuItemCreateStatistics;
        private System.Windows.Forms.MenuItem menuItemMailMerge;
        private System.Windows.Forms.Panel panelAssociateButtons;
        private PrireRel.ObdeRa.Controls.Button buttonAssociateRelation;
        private System.Windows.Forms.Panel panelLowButtons;
        private System.Windows.Forms.Panel panelButtonsLeft;
        private System.Windows.Forms.MenuItem menuItemShow;
        private System.Windows.Forms.MenuItem menuItem3;
        private System.Windows.Forms.MenuItem menuItemAssociate;
        private System.Windows.Forms.MenuItem menuItemAssociateRelation;
        private System.Windows.Forms.MenuItem menuItemRemove;
        private System.Windows.Forms.MenuItem menuItemCreateMultiActivity;
        internal System.Windows.Forms.MenuItem menuItemCreateConsents;
        private System.Windows.Forms.MenuItem menuItemCreateMultiContinuationNote;
        private System.Windows.Forms.MenuItem menuItem5;
        private System.ComponentModel.Container components;

        /// <summary>
        /// Write-only; the value is read only in contextMenu1_Popup, so a change takes effect the
        /// next time the menu opens.
        /// </summary>
        internal ManageRelationUIP.enumDisplayMode DisplayMode
        {
            set
            {
                displayMode = value;
            }
        }

        /// <summary>
        /// Handlers get this control as sender; most events pass null args, MailMerge passes the
        /// menu click's args and ExportStatistics a new EventArgs.
        /// </summary>
        public event EventHandler Associate;
        public event EventHandler AssociateRelation;
        public event EventHandler Disassociate;
        public event EventHandler Print;
        public event EventHandler ShowRelation;
        public event EventHandler ExportStatistics;
        public event EventHandler MailMerge;
        public event EventHandler CreateMultiActivity;
        /// <summary>
        /// The only event with typed args, which carry the selected relation objects; it is raised
        /// through OnCreateMultiContinuationNotes.
        /// </summary>
        public event EventHandler<CreateMultiContinuationNotesEventArgs> CreateMultiContinuationNotes;

        /// <summary>
        /// Replaces the columns with a set for the given type and sets ConfigName before
        /// LoadColumnConfig, so each type keeps its layout under its own name; for example Group
        /// gets ten columns under "ManageRelationGroupView", Class eight and Institution five.
        /// </summary>
        private void SetupListViewColumns(EntityType mode)
        {
            CleverListViewClassPupilAssociate.Columns.Clear();
            ColumnHeader _Column;
            switch (mode)
            {
                // Child and Parent get the same four columns and differ only in ConfigName, so
                // each keeps its own saved layout.
                case EntityType.Child:
                    _Column = new ColumnHeader();
                    _Column.Text = "ID";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Navn";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Type";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Fagperson";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);
                    this.CleverListViewClassPupilAssociate.ConfigName = "ManageRelationChildView";
                    break;

                case EntityType.Parent:
                    _Column = new ColumnHeader();
                    _Column.Text = "ID";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Navn";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Type";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Fagperson";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);
                    this.CleverListViewClassPupilAssociate.ConfigName = "ManageRelationParentView";
                    break;

                // Group is the only case that sets widths here; Telefon, Fagperson, Adresse and
                // Type keep the default ColumnHeader width.
                case EntityType.Group:
                    _Column = new ColumnHeader();
                    _Column.Text = "CPR-nr./ID";
                    _Column.Width = 100;
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Navn";
                    _Column.Width = 150;
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Kaldenavn";
                    _Column.Width = 100;
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "E-mail";
                    _Column.Width = 100;
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Mors navn";
                    _Column.Width = 150;
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Fars navn";
                    _Column.Width = 150;
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Telefon";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Fagperson";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Adresse";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Type";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);
                    this.CleverListViewClassPupilAssociate.ConfigName = "ManageRelationGroupView";
                    break;

                case EntityType.Class:
                    _Column = new ColumnHeader();
                    _Column.Text = "CPR-nr.";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Fornavn";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Efternavn";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Adresse";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Telefon";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Klassetrin";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Seneste aftale";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Generel samtykke";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);
                    this.CleverListViewClassPupilAssociate.ConfigName = "ManageRelationClassView";
                    break;

                case EntityType.Institution:
                    _Column = new ColumnHeader();
                    _Column.Text = "CPR-nr.";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Fornavn";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Efternavn";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Adresse";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);

                    _Column = new ColumnHeader();
                    _Column.Text = "Telefon";
                    this.CleverListViewClassPupilAssociate.Columns.Add(_Column);
                    this.CleverListViewClassPupilAssociate.ConfigName = "ManageRelationInstitutionView";
                    break;
            }

            // Runs after the switch so it uses the ConfigName chosen above; an entity type with no
            // case leaves the list with no columns and ConfigName at its designer value
            // "ManageRelation".
            CleverListViewClassPupilAssociate.LoadColumnConfig();
        }

        /// <summary>
        /// ent is dereferenced at once, so it must not be null; InitializeComponent must come first
        /// because every later step uses the controls it creates.
        /// </summary>
        public ctrlManageRelation( IEntity ent)
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
            // Runs before every menu display, so menu enablement follows the selection at the
            // moment the menu opens, not when the control was built.
            contextMenu1.Popup += new EventHandler(contextMenu1_Popup);

            SetupListViewColumns(ent.EntityType);
            // Only Class keeps the multi continuation note item; for all other types it stays
            // hidden whatever its enabled state.
            if (ent.EntityType != EntityType.Class)
            {
                this.menuItemCreateMultiContinuationNote.Visible = false;
            }
            setupButtons(ent.EntityType);
            // With nothing selected yet, this starts the open and remove buttons disabled.
            RecalcButtons();
        }

        /// <summary>
        /// Resets everything to the single-button layout first, then applies the type's changes;
        /// e.g. Group makes the panel 54 tall so the parents button at y 29 (20 high) fits, labels
        /// the first button "&amp;Tilknyt børn" and shows the parents and consents items, Class
        /// only shows consents.
        /// </summary>
        private void setupButtons(EntityType mode)
        {
            buttonAssociate.Text = "&Tilknyt";
            // Copies the button label, mnemonic included, so the menu item reads the same as the
            // button it clicks.
            menuItemAssociate.Text = this.buttonAssociate.Text;
            // 28 pixels fits one 20-pixel button placed at y 3 and hides the space the second
            // button would use.
            this.panelAssociateButtons.Height = 28;
            this.buttonAssociateRelation.Visible = false;
            this.menuItemAssociateRelation.Visible = false;
            this.menuItemCreateConsents.Visible = false;
            switch (mode)
            {
                case EntityType.Group:
                    this.panelAssociateButtons.Height = 54;
                    this.buttonAssociate.Text = "&Tilknyt børn";
                    menuItemAssociate.Text = this.buttonAssociate.Text;
                    this.buttonAssociateRelation.Visible = true;
                    this.menuItemAssociateRelation.Visible = true;
                    this.menuItemCreateConsents.Visible = true;
                    break;

                case EntityType.Class:
                    this.menuItemCreateConsents.Visible = true;
                    break;
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on explicit disposal, not when called from a
            // finalizer.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlManageRelation));
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemShow = new System.Windows.Forms.MenuItem();
            this.menuItemAssociate = new System.Windows.Forms.MenuItem();
            this.menuItemAssociateRelation = new System.Windows.Forms.MenuItem();
            this.menuItemRemove = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.menuItemCreateMultiActivity = new System.Windows.Forms.MenuItem();
            this.menuItemCreateConsents = new System.Windows.Forms.MenuItem();
            this.menuItemCreateMultiContinuationNote = new System.Windows.Forms.MenuItem();
            this.menuItem5 = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.menuItemCreateStatistics = new System.Windows.Forms.MenuItem();
            this.CleverListViewClassPupilAssociate = new PrireRel.ObdeRa.Controls.ListView();
            this.ColumnHeaderPupilAssociateCpr = new System.Windows.Forms.ColumnHeader();
            this.ColumnlHeaderPupilAssociateFirstname = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderPupilAssociateLastname = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderPupilAssociateAdress = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderPupilAssociatePhone = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderPupilAssociateClassLevel = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderPupilAssociateLastBooking = new System.Windows.Forms.ColumnHeader();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderPupilAssociateClassBranch = new System.Windows.Forms.ColumnHeader();
            this.ButtonClassPupilShowChosen = new PrireRel.ObdeRa.Controls.Button();
            this.ButtonClassPupilDisassociate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonAssociate = new PrireRel.ObdeRa.Controls.Button();
            this.panelAssociateButtons = new System.Windows.Forms.Panel();
            this.buttonAssociateRelation = new PrireRel.ObdeRa.Controls.Button();
            this.panelLowButtons = new System.Windows.Forms.Panel();
            this.panelButtonsLeft = new System.Windows.Forms.Panel();
            this.panelAssociateButtons.SuspendLayout();
            this.panelLowButtons.SuspendLayout();
            this.panelButtonsLeft.SuspendLayout();
            this.SuspendLayout();
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShow,
            this.menuItemAssociate,
            this.menuItemAssociateRelation,
            this.menuItemRemove,
            this.menuItem3,
            this.menuItemCreateMultiActivity,
            this.menuItemCreateConsents,
            this.menuItemCreateMultiContinuationNote,
            this.menuItem5,
            this.menuItem1,
            this.menuItemMailMerge,
            this.menuItem2,
            this.menuItemCreateStatistics});
            // 
            // menuItemShow
            // 
            this.menuItemShow.DefaultItem = true;
            this.menuItemShow.Index = 0;
            this.menuItemShow.Text = "&Åbn";
            this.menuItemShow.Click += new System.EventHandler(this.menuItemShow_Click);
            // 
            // menuItemAssociate
            // 
            this.menuItemAssociate.Index = 1;
            this.menuItemAssociate.Text = "&Tilknyt";
            this.menuItemAssociate.Click += new System.EventHandler(this.menuItemAssociate_Click);
            // 
            // menuItemAssociateRelation
            // 
            this.menuItemAssociateRelation.Index = 2;
            this.menuItemAssociateRelation.Text = "Tilknyt f&orældre";
            this.menuItemAssociateRelation.Click += new System.EventHandler(this.menuItemAssociateRelation_Click);
            // 
            // menuItemRemove
            // 
            this.menuItemRemove.Index = 3;
            this.menuItemRemove.Text = "&Fjern";
            this.menuItemRemove.Click += new System.EventHandler(this.menuItemRemove_Click);
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 4;
            this.menuItem3.Text = "-";
            // 
            // menuItemCreateMultiActivity
            // 
            this.menuItemCreateMultiActivity.Index = 5;
            this.menuItemCreateMultiActivity.Text = "Opret &multiaktivitet";
            this.menuItemCreateMultiActivity.Click += new System.EventHandler(this.menuItemCreateMultiActivity_Click);
            // 
            // menuItemCreateConsents
            // 
            this.menuItemCreateConsents.Index = 6;
            this.menuItemCreateConsents.Text = "Opret m&ultisamtykke";
            // 
            // menuItemCreateMultiContinuationNote
            // 
            this.menuItemCreateMultiContinuationNote.Index = 7;
            this.menuItemCreateMultiContinuationNote.Text = "Opret mu&ltikont.notat";
            this.menuItemCreateMultiContinuationNote.Click += new System.EventHandler(this.menuItemCreateMultiContinuationNote_Click);
            // 
            // menuItem5
            // 
            this.menuItem5.Index = 8;
            this.menuItem5.Text = "-";
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 9;
            this.menuItem1.Text = "&Print liste";
            this.menuItem1.Click += new System.EventHandler(this.menuItem1_Click);
            // 
            // menuItemMailMerge
            // 
            this.menuItemMailMerge.Index = 10;
            this.menuItemMailMerge.Text = "&Brevflet";
            this.menuItemMailMerge.Click += new System.EventHandler(this.menuItemMailMerge_Click);
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 11;
            this.menuItem2.Text = "-";
            // 
            // menuItemCreateStatistics
            // 
            this.menuItemCreateStatistics.Index = 12;
            this.menuItemCreateStatistics.Text = "&Statistik udtræk";
            this.menuItemCreateStatistics.Click += new System.EventHandler(this.menuItem3_Click);
            // 
            // CleverListViewClassPupilAssociate
            // 
            this.CleverListViewClassPupilAssociate.AllowColumnReorder = true;
            this.CleverListViewClassPupilAssociate.AllowColumnSort = true;
            this.CleverListViewClassPupilAssociate.AllowColumnToggling = false;
            this.CleverListViewClassPupilAssociate.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.CleverListViewClassPupilAssociate.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.CleverListViewClassPupilAssociate.CheckChangeOnDoubleClick = true;
            this.CleverListViewClassPupilAssociate.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("CleverListViewClassPupilAssociate.CheckedDataObjects")));
            this.CleverListViewClassPupilAssociate.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeaderPupilAssociateCpr,
            this.ColumnlHeaderPupilAssociateFirstname,
            this.ColumnHeaderPupilAssociateLastname,
            this.ColumnHeaderPupilAssociateAdress,
            this.ColumnHeaderPupilAssociatePhone,
            this.ColumnHeaderPupilAssociateClassLevel,
            this.ColumnHeaderPupilAssociateLastBooking,
            this.columnHeader1});
            this.CleverListViewClassPupilAssociate.ConfigName = "ManageRelation";
            this.CleverListViewClassPupilAssociate.ContextMenu = this.contextMenu1;
            this.CleverListViewClassPupilAssociate.DataList = null;
            this.CleverListViewClassPupilAssociate.DefaultSortedColumnIndex = 0;
            this.CleverListViewClassPupilAssociate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.CleverListViewClassPupilAssociate.EnableSearch = false;
            this.CleverListViewClassPupilAssociate.FitToPage = false;
            this.CleverListViewClassPupilAssociate.Font = new System.Drawing.Font("Verdana", 7F);
            this.CleverListViewClassPupilAssociate.ForeColor = System.Drawing.Color.Black;
            this.CleverListViewClassPupilAssociate.FullRowSelect = true;
            this.CleverListViewClassPupilAssociate.GridLines = true;
            this.CleverListViewClassPupilAssociate.HideSelection = false;
            this.CleverListViewClassPupilAssociate.ListViewFormat = null;
            this.CleverListViewClassPupilAssociate.Location = new System.Drawing.Point(100, 0);
            this.CleverListViewClassPupilAssociate.Name = "CleverListViewClassPupilAssociate";
            this.CleverListViewClassPupilAssociate.SelectedDataObject = null;
            this.CleverListViewClassPupilAssociate.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("CleverListViewClassPupilAssociate.SelectedDataObjects")));
            this.CleverListViewClassPupilAssociate.Size = new System.Drawing.Size(636, 201);
            this.CleverListViewClassPupilAssociate.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.CleverListViewClassPupilAssociate.StatusMessageHandler = null;
            this.CleverListViewClassPupilAssociate.TabIndex = 8;
            this.CleverListViewClassPupilAssociate.Title = "";
            this.CleverListViewClassPupilAssociate.UseColoredList = false;
            this.CleverListViewClassPupilAssociate.UseCompatibleStateImageBehavior = false;
            this.CleverListViewClassPupilAssociate.View = System.Windows.Forms.View.Details;
            this.CleverListViewClassPupilAssociate.ItemActivate += new System.EventHandler(this.CleverListViewClassPupilAssociate_ItemActivate);
            this.CleverListViewClassPupilAssociate.SelectedIndexChanged += new System.EventHandler(this.CleverListViewClassPupilAssociate_SelectedIndexChanged);
            // 
            // ColumnHeaderPupilAssociateCpr
            // 
            this.ColumnHeaderPupilAssociateCpr.Text = "CPR-nr.";
            // 
            // ColumnlHeaderPupilAssociateFirstname
            // 
            this.ColumnlHeaderPupilAssociateFirstname.Text = "Fornavn";
            this.ColumnlHeaderPupilAssociateFirstname.Width = 156;
            // 
            // ColumnHeaderPupilAssociateLastname
            // 
            this.ColumnHeaderPupilAssociateLastname.Text = "Efternavn";
            this.ColumnHeaderPupilAssociateLastname.Width = 179;
            // 
            // ColumnHeaderPupilAssociateAdress
            // 
            this.ColumnHeaderPupilAssociateAdress.Text = "Adresse";
            this.ColumnHeaderPupilAssociateAdress.Width = 157;
            // 
            // ColumnHeaderPupilAssociatePhone
            // 
            this.ColumnHeaderPupilAssociatePhone.Text = "Telefon";
            this.ColumnHeaderPupilAssociatePhone.Width = 84;
            // 
            // ColumnHeaderPupilAssociateClassLevel
            // 
            this.ColumnHeaderPupilAssociateClassLevel.Text = "Klassetrin";
            this.ColumnHeaderPupilAssociateClassLevel.Width = 84;
            // 
            // ColumnHeaderPupilAssociateLastBooking
            // 
            this.ColumnHeaderPupilAssociateLastBooking.Text = "Seneste aftale";
            this.ColumnHeaderPupilAssociateLastBooking.Width = 84;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Mors navn";
            // 
            // ColumnHeaderPupilAssociateClassBranch
            // 
            this.ColumnHeaderPupilAssociateClassBranch.Text = "Spor";
            this.ColumnHeaderPupilAssociateClassBranch.Width = 84;
            // 
            // ButtonClassPupilShowChosen
            // 
            this.ButtonClassPupilShowChosen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.ButtonClassPupilShowChosen.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonClassPupilShowChosen.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonClassPupilShowChosen.Location = new System.Drawing.Point(3, 29);
            this.ButtonClassPupilShowChosen.Name = "ButtonClassPupilShowChosen";
            this.ButtonClassPupilShowChosen.Size = new System.Drawing.Size(94, 20);
            this.ButtonClassPupilShowChosen.TabIndex = 7;
            this.ButtonClassPupilShowChosen.Text = "&Åbn valgte";
            this.ButtonClassPupilShowChosen.UseVisualStyleBackColor = false;
            this.ButtonClassPupilShowChosen.Click += new System.EventHandler(this.ButtonClassPupilShowChosen_Click);
            // 
            // ButtonClassPupilDisassociate
            // 
            this.ButtonClassPupilDisassociate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.ButtonClassPupilDisassociate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonClassPupilDisassociate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonClassPupilDisassociate.Location = new System.Drawing.Point(3, 3);
            this.ButtonClassPupilDisassociate.Name = "ButtonClassPupilDisassociate";
            this.ButtonClassPupilDisassociate.Size = new System.Drawing.Size(94, 20);
            this.ButtonClassPupilDisassociate.TabIndex = 5;
            this.ButtonClassPupilDisassociate.Text = "&Fjern";
            this.ButtonClassPupilDisassociate.UseVisualStyleBackColor = false;
            this.ButtonClassPupilDisassociate.Click += new System.EventHandler(this.ButtonClassPupilDisassociate_Click);
            // 
            // buttonAssociate
            // 
            this.buttonAssociate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonAssociate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAssociate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonAssociate.Location = new System.Drawing.Point(3, 3);
            this.buttonAssociate.Name = "buttonAssociate";
            this.buttonAssociate.Size = new System.Drawing.Size(94, 20);
            this.buttonAssociate.TabIndex = 4;
            this.buttonAssociate.Text = "&Tilknyt";
            this.buttonAssociate.UseVisualStyleBackColor = false;
            this.buttonAssociate.Click += new System.EventHandler(this.ButtonClassPupilAssociate_Click);
            // 
            // panelAssociateButtons
            // 
            this.panelAssociateButtons.Controls.Add(this.buttonAssociateRelation);
            this.panelAssociateButtons.Controls.Add(this.buttonAssociate);
            this.panelAssociateButtons.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelAssociateButtons.Location = new System.Drawing.Point(0, 0);
            this.panelAssociateButtons.Name = "panelAssociateButtons";
            this.panelAssociateButtons.Size = new System.Drawing.Size(100, 54);
            this.panelAssociateButtons.TabIndex = 9;
            // 
            // buttonAssociateRelation
            // 
            this.buttonAssociateRelation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonAssociateRelation.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAssociateRelation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonAssociateRelation.Location = new System.Drawing.Point(3, 29);
            this.buttonAssociateRelation.Name = "buttonAssociateRelation";
            this.buttonAssociateRelation.Size = new System.Drawing.Size(94, 20);
            this.buttonAssociateRelation.TabIndex = 5;
            this.buttonAssociateRelation.Text = "Tilknyt f&orældre";
            this.buttonAssociateRelation.UseVisualStyleBackColor = false;
            this.buttonAssociateRelation.Click += new System.EventHandler(this.buttonAssociateRelation_Click);
            // 
            // panelLowButtons
            // 
            this.panelLowButtons.Controls.Add(this.ButtonClassPupilDisassociate);
            this.panelLowButtons.Controls.Add(this.ButtonClassPupilShowChosen);
            this.panelLowButtons.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelLowButtons.Location = new System.Drawing.Point(0, 54);
            this.panelLowButtons.Name = "panelLowButtons";
            this.panelLowButtons.Size = new System.Drawing.Size(100, 147);
            this.panelLowButtons.TabIndex = 10;
            // 
            // panelButtonsLeft
            // 
            this.panelButtonsLeft.Controls.Add(this.panelLowButtons);
            this.panelButtonsLeft.Controls.Add(this.panelAssociateButtons);
            this.panelButtonsLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelButtonsLeft.Location = new System.Drawing.Point(0, 0);
            this.panelButtonsLeft.Name = "panelButtonsLeft";
            this.panelButtonsLeft.Size = new System.Drawing.Size(100, 201);
            this.panelButtonsLeft.TabIndex = 11;
            // 
            // ctrlManageRelation
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.CleverListViewClassPupilAssociate);
            this.Controls.Add(this.panelButtonsLeft);
            this.Name = "ctrlManageRelation";
            this.Size = new System.Drawing.Size(736, 201);
            this.panelAssociateButtons.ResumeLayout(false);
            this.panelLowButtons.ResumeLayout(false);
            this.panelButtonsLeft.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// The popup enables this item only when rows are selected; the event carries no data, so
        /// subscribers must get the selection elsewhere.
        /// </summary>
        private void menuItemCreateMultiActivity_Click(object sender, EventArgs e)
        {
            if (CreateMultiActivity != null)
                CreateMultiActivity(this, null);
        }

        /// <summary>
        /// Handles buttonAssociate and, through PerformClick, menuItemAssociate; unlike remove and
        /// open it needs no selection.
        /// </summary>
        private void ButtonClassPupilAssociate_Click(object sender, EventArgs e)
        {
            if (Associate != null)
                Associate(this, null);
        }

        /// <summary>
        /// Raised only when at least one row is selected; menuItemRemove reaches this through
        /// PerformClick and so shares the same check.
        /// </summary>
        private void ButtonClassPupilDisassociate_Click(object sender, EventArgs e)
        {
            if (CleverListViewClassPupilAssociate.SelectedItems.Count > 0)
            {
                Disassociate(this, null);
            }
        }

        /// <summary>
        /// Raises Print only when rows are selected, like the other selection-bound handlers.
        /// </summary>
        private void ButtonClassPupilPrint_Click(object sender, EventArgs e)
        {
            if (CleverListViewClassPupilAssociate.SelectedItems.Count > 0)
            {
                this.Print(this, null);
            }
        }

        /// <summary>
        /// Also reached from menuItemShow through PerformClick; nothing happens with an empty
        /// selection.
        /// </summary>
        private void ButtonClassPupilShowChosen_Click(object sender, EventArgs e)
        {
            if (CleverListViewClassPupilAssociate.SelectedItems.Count > 0)
            {
                ShowRelation(this, null);
            }
        }

        /// <summary>
        /// Activating a row raises the same ShowRelation event as the open button, with the same
        /// guard against an empty selection.
        /// </summary>
        private void CleverListViewClassPupilAssociate_ItemActivate(object sender, EventArgs e)
        {
            if (CleverListViewClassPupilAssociate.SelectedItems.Count > 0)
            {
                ShowRelation(this, null);
            }
        }

        /// <summary>
        /// Prints straight from the list view and raises no event, so the host is not told.
        /// </summary>
        private void menuItem1_Click(object sender, System.EventArgs e)
        {
            CleverListViewClassPupilAssociate.Print("", "Oversigt over grupper/klasser/institutioner", true, true);
        }

        /// <summary>
        /// Wired to menuItemCreateStatistics, not to the separator named menuItem3; the popup
        /// enables it only in master mode with a selected child relation.
        /// </summary>
        private void menuItem3_Click(object sender, EventArgs e)
        {
            if (this.ExportStatistics != null)
                this.ExportStatistics(this, new EventArgs());
        }

        /// <summary>
        /// Passes the menu item's own click args on to subscribers instead of null.
        /// </summary>
        private void menuItemMailMerge_Click(object sender, EventArgs e)
        {
            if (MailMerge != null)
                MailMerge(this, e);
        }

        /// <summary>
        /// Reuses the button's handler and guard; Button.PerformClick does nothing while the button
        /// cannot be selected, for example when it is disabled.
        /// </summary>
        private void menuItemShow_Click(object sender, EventArgs e)
        {
            ButtonClassPupilShowChosen.PerformClick();
        }

        private void menuItemAssociate_Click(object sender, EventArgs e)
        {
            this.buttonAssociate.PerformClick();
        }

        /// <summary>
        /// The parents button and its menu item are visible only for Group, so in practice this
        /// fires only for that type.
        /// </summary>
        private void buttonAssociateRelation_Click(object sender, EventArgs e)
        {
            if (AssociateRelation != null)
                AssociateRelation(this, null);
        }

        /// <summary>
        /// Goes through the button so the menu item and the button raise AssociateRelation the same
        /// way.
        /// </summary>
        private void menuItemAssociateRelation_Click(object sender, EventArgs e)
        {
            this.buttonAssociateRelation.PerformClick();
        }

        private void menuItemRemove_Click(object sender, EventArgs e)
        {
            ButtonClassPupilDisassociate.PerformClick();
        }

        /// <summary>
        /// Called at construction and on each selection change; the associate buttons are not
        /// touched here and stay enabled.
        /// </summary>
        private void RecalcButtons()
        {
            ButtonClassPupilShowChosen.Enabled = CleverListViewClassPupilAssociate.SelectedItems.Count > 0;
            ButtonClassPupilDisassociate.Enabled = CleverListViewClassPupilAssociate.SelectedItems.Count > 0;
        }

        private void CleverListViewClassPupilAssociate_SelectedIndexChanged(object sender, EventArgs e)
        {
            RecalcButtons();
        }

        /// <summary>
        /// Works out every item's state again on each opening, so a change in selection or display
        /// mode since the last popup is picked up.
        /// </summary>
        private void contextMenu1_Popup(object sender, EventArgs e)
        {
            menuItemCreateMultiActivity.Enabled = CleverListViewClassPupilAssociate.SelectedItems.Count > 0;
            menuItemCreateStatistics.Enabled = CleverListViewClassPupilAssociate.SelectedItems.Count > 0;
            menuItemCreateMultiContinuationNote.Enabled = CleverListViewClassPupilAssociate.SelectedItems.Count > 0;
            // Copies the button states because these items act through PerformClick, so a menu
            // item enabled next to a disabled button would do nothing.
            menuItemShow.Enabled = this.ButtonClassPupilShowChosen.Enabled;
            menuItemAssociate.Enabled = this.buttonAssociate.Enabled;
            menuItemAssociateRelation.Enabled = this.buttonAssociateRelation.Enabled;
            menuItemRemove.Enabled = this.ButtonClassPupilDisassociate.Enabled;
            // Mail merge and statistics start disabled here, replacing the selection-based
            // statistics value above, so only the loop below can enable them.
            menuItemMailMerge.Enabled = false;
            menuItemCreateStatistics.Enabled = false;

            // Scans the selected relations and stops at the first whose SlaveType is Child; e.g.
            // one group row plus one child row enables both items, while group rows alone leave
            // both disabled.
            if (displayMode == ManageRelationUIP.enumDisplayMode.master && CleverListViewClassPupilAssociate.SelectedItems.Count > 0)
            {
                IEnumerable<EntityRelationObject> selected = this.CleverListViewClassPupilAssociate.SelectedObjectsOfType<EntityRelationObject>();
                foreach (EntityRelationObject rel in selected)
                {
                    if (rel.SlaveType == EntityType.Child)
                    {
                        menuItemMailMerge.Enabled = true;
                        menuItemCreateStatistics.Enabled = true;
                        break;
                    }
                }

            }
        }

        /// <summary>
        /// The popup enables this item only with a selection, so the args normally hold at least
        /// one relation object.
        /// </summary>
        private void menuItemCreateMultiContinuationNote_Click(object sender, EventArgs e)
        {
            this.OnCreateMultiContinuationNotes(new CreateMultiContinuationNotesEventArgs(CleverListViewClassPupilAssociate.SelectedObjectsOfType<EntityRelationObject>()));
        }

        /// <summary>
        /// Public and virtual so a subclass or the host can raise or extend it; with no subscribers
        /// the null-conditional call does nothing.
        /// </summary>
        public virtual void OnCreateMultiContinuationNotes(CreateMultiContinuationNotesEventArgs e)
        {
            CreateMultiContinuationNotes?.Invoke(this, e);
        }

    }
}
