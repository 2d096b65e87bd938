/*
 * A WinForms user control that shows journal continuation lines in a list, with a read-only text
 * pane below the list and filter, create, print and send controls to its left. The control changes
 * no data itself. Clicks, menu choices, selection changes and filter changes are turned into
 * events, and a hosting class handles them. Several handlers read the list's current selection and
 * pass the selected ContinuationItem objects on, or leave the host to read that selection itself.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
	public class ctrlContinuationView : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Dispose releases this container only when disposing and when it is non-null.
		/// </summary>
		private System.ComponentModel.Container components = null;
		internal PrireRel.ObdeRa.Controls.Label Label4;
		internal PrireRel.ObdeRa.Controls.Label Label2;
		internal System.Windows.Forms.ColumnHeader DateHdr;
		internal PrireRel.ObdeRa.Controls.Label LabelDate;
		internal System.Windows.Forms.ColumnHeader PersonHdr;
		internal PrireRel.ObdeRa.Controls.Button buttonAdd;
		internal System.Windows.Forms.ColumnHeader TypeHdr;
		internal System.Windows.Forms.ColumnHeader CategoryHdr;
		internal System.Windows.Forms.ColumnHeader NoteHdr;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxHealthcarePerson;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxText;
		internal PrireRel.ObdeRa.Controls.ListView listViewLines;
		internal PrireRel.ObdeRa.Controls.Button buttonSendLinesToConnectedChildren;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCategory;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxDatePicker;
		private System.Windows.Forms.ContextMenu contextMenu1;
		private System.Windows.Forms.MenuItem menuItemPrintList;
		internal PrireRel.ObdeRa.Controls.Button buttonPrintNote;
		internal PrireRel.ObdeRa.Controls.TabControl tabControlContinuation;
		private System.Windows.Forms.MenuItem menuItemPrintSelected;
		private System.Windows.Forms.MenuItem menuItemSetStatusCancelled;
		/// <summary>
		/// Starts disabled and hidden, and shares its click handler with the context menu's cancel
		/// item.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.Button buttonSetCancelledStatus;
		/// <summary>
		/// Of the five status filter boxes, only Started and Completed start checked. Every one of
		/// them raises FilterList when it changes.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterStatusCancelled;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterStatusReplaced;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterStatusCompleted;
		internal System.Windows.Forms.ColumnHeader StatusHdr;
		private System.Windows.Forms.MenuItem menuItemUndoSetStatusCancelled;
		private System.Windows.Forms.ColumnHeader columnHeaderConsentStatus;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterStatusStarted;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterStatusStopped;
		private System.Windows.Forms.MenuItem menuItemConfirm;
		private System.Windows.Forms.MenuItem menuItemSeparator2;
		private System.Windows.Forms.MenuItem menuItemSeparator3;
		private System.Windows.Forms.MenuItem menuItemReject;
		private System.Windows.Forms.MenuItem menuItemEnd;
		private System.Windows.Forms.MenuItem menuItemCancelEnded;
		private System.Windows.Forms.MenuItem menuItemSeparator4;
		private System.Windows.Forms.SplitContainer splitContainer1;
		private System.Windows.Forms.ColumnHeader columnHeaderCpr;
		private System.Windows.Forms.ColumnHeader columnHeaderFirstName;
		private System.Windows.Forms.ColumnHeader columnHeaderLastName;
		private System.Windows.Forms.MenuItem menuItemCreate;
		private System.Windows.Forms.MenuItem menuItemSeperator1;
		private System.Windows.Forms.MenuItem menuItemOpen;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if(disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlContinuationView));
			System.Windows.Forms.ListViewItem listViewItem1 = new System.Windows.Forms.ListViewItem(new string[] {
            "07-12-2003",
            "AHY",
            "Klassenotat",
            "Påbegyndt",
            "Afsluttet",
            "050673-0000",
            "Admin",
            "Jensen",
            "Ingen sukker"}, -1, System.Drawing.Color.Black, System.Drawing.Color.White, new System.Drawing.Font("Verdana", 7F));
			System.Windows.Forms.ListViewItem listViewItem2 = new System.Windows.Forms.ListViewItem(new string[] {
            "14-03-2004",
            "AHY",
            "B\'",
            "Hjemmebesøg",
            "Afsluttet",
            "Gennemført 2-3 mdr besøg. Ingen bemærkninger"}, -1, System.Drawing.Color.Black, System.Drawing.Color.White, new System.Drawing.Font("Verdana", 7F));
			System.Windows.Forms.ListViewItem listViewItem3 = new System.Windows.Forms.ListViewItem(new string[] {
            "14-03-2005",
            "AHY",
            "Vækstskema",
            "Vækst",
            "Afsluttet",
            "Vægt 6kg Højde 61cm Hovedomfang 30cm"}, -1, System.Drawing.Color.Black, System.Drawing.Color.White, new System.Drawing.Font("Verdana", 7F));
			this.contextMenu1 = new System.Windows.Forms.ContextMenu();
			this.menuItemOpen = new System.Windows.Forms.MenuItem();
			this.menuItemCreate = new System.Windows.Forms.MenuItem();
			this.menuItemSeperator1 = new System.Windows.Forms.MenuItem();
			this.menuItemPrintList = new System.Windows.Forms.MenuItem();
			this.menuItemPrintSelected = new System.Windows.Forms.MenuItem();
			this.menuItemSeparator2 = new System.Windows.Forms.MenuItem();
			this.menuItemSetStatusCancelled = new System.Windows.Forms.MenuItem();
			this.menuItemUndoSetStatusCancelled = new System.Windows.Forms.MenuItem();
			this.menuItemSeparator3 = new System.Windows.Forms.MenuItem();
			this.menuItemEnd = new System.Windows.Forms.MenuItem();
			this.menuItemCancelEnded = new System.Windows.Forms.MenuItem();
			this.menuItemSeparator4 = new System.Windows.Forms.MenuItem();
			this.menuItemConfirm = new System.Windows.Forms.MenuItem();
			this.menuItemReject = new System.Windows.Forms.MenuItem();
			this.CategoryHdr = new System.Windows.Forms.ColumnHeader();
			this.splitContainer1 = new System.Windows.Forms.SplitContainer();
			this.listViewLines = new PrireRel.ObdeRa.Controls.ListView();
			this.DateHdr = new System.Windows.Forms.ColumnHeader();
			this.PersonHdr = new System.Windows.Forms.ColumnHeader();
			this.TypeHdr = new System.Windows.Forms.ColumnHeader();
			this.StatusHdr = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderConsentStatus = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCpr = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderFirstName = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLastName = new System.Windows.Forms.ColumnHeader();
			this.NoteHdr = new System.Windows.Forms.ColumnHeader();
			this.TextBoxText = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxFilterStatusStopped = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterStatusStarted = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterStatusCompleted = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterStatusReplaced = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterStatusCancelled = new PrireRel.ObdeRa.Controls.CheckBox();
			this.buttonSetCancelledStatus = new PrireRel.ObdeRa.Controls.Button();
			this.buttonPrintNote = new PrireRel.ObdeRa.Controls.Button();
			this.buttonSendLinesToConnectedChildren = new PrireRel.ObdeRa.Controls.Button();
			this.ComboBoxDatePicker = new PrireRel.ObdeRa.Controls.ComboBox();
			this.ComboBoxHealthcarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
			this.Label4 = new PrireRel.ObdeRa.Controls.Label();
			this.ComboBoxCategory = new PrireRel.ObdeRa.Controls.ComboBox();
			this.Label2 = new PrireRel.ObdeRa.Controls.Label();
			this.LabelDate = new PrireRel.ObdeRa.Controls.Label();
			this.buttonAdd = new PrireRel.ObdeRa.Controls.Button();
			this.tabControlContinuation = new PrireRel.ObdeRa.Controls.TabControl();
			((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
			this.splitContainer1.Panel1.SuspendLayout();
			this.splitContainer1.Panel2.SuspendLayout();
			this.splitContainer1.SuspendLayout();
			this.SuspendLayout();
			// 
			// contextMenu1
			// 
			this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemSeperator1,
            this.menuItemPrintList,
            this.menuItemPrintSelected,
            this.menuItemSeparator2,
            this.menuItemSetStatusCancelled,
            this.menuItemUndoSetStatusCancelled,
            this.menuItemSeparator3,
            this.menuItemEnd,
            this.menuItemCancelEnded,
            this.menuItemSeparator4,
            this.menuItemConfirm,
            this.menuItemReject});
			this.contextMenu1.Popup += new System.EventHandler(this.contextMenu1_Popup);
			// 
			// menuItemOpen
			// 
			this.menuItemOpen.DefaultItem = true;
			this.menuItemOpen.Index = 0;
			this.menuItemOpen.Text = "&Åbn";
			this.menuItemOpen.Click += new System.EventHandler(this.menuItemOpen_Click);
			// 
			// menuItemCreate
			// 
			this.menuItemCreate.Index = 1;
			this.menuItemCreate.Text = "&Opret";
			this.menuItemCreate.Click += new System.EventHandler(this.menuItemCreate_Click);
			// 
			// menuItemSeperator1
			// 
			this.menuItemSeperator1.Index = 2;
			this.menuItemSeperator1.Text = "-";
			// 
			// menuItemPrintList
			// 
			this.menuItemPrintList.Index = 3;
			this.menuItemPrintList.Text = "Print liste";
			this.menuItemPrintList.Click += new System.EventHandler(this.menuItem1_Click);
			// 
			// menuItemPrintSelected
			// 
			this.menuItemPrintSelected.Index = 4;
			this.menuItemPrintSelected.Text = "Print Valgt(e)";
			this.menuItemPrintSelected.Click += new System.EventHandler(this.menuItem2_Click);
			// 
			// menuItemSeparator2
			// 
			this.menuItemSeparator2.Index = 5;
			this.menuItemSeparator2.Text = "-";
			// 
			// menuItemSetStatusCancelled
			// 
			this.menuItemSetStatusCancelled.Index = 6;
			this.menuItemSetStatusCancelled.Text = "F&ejlmarkér";
			this.menuItemSetStatusCancelled.Click += new System.EventHandler(this.menuItemSetStatusCancelled_Click);
			// 
			// menuItemUndoSetStatusCancelled
			// 
			this.menuItemUndoSetStatusCancelled.Index = 7;
			this.menuItemUndoSetStatusCancelled.Text = "Fo&rtryd Fejlmarkér";
			this.menuItemUndoSetStatusCancelled.Click += new System.EventHandler(this.menuItemUndoSetStatusCancelled_Click);
			// 
			// menuItemSeparator3
			// 
			this.menuItemSeparator3.Index = 8;
			this.menuItemSeparator3.Text = "-";
			// 
			// menuItemEnd
			// 
			this.menuItemEnd.Index = 9;
			this.menuItemEnd.Text = "A&fslut";
			this.menuItemEnd.Click += new System.EventHandler(this.menuItemEnd_Click);
			// 
			// menuItemCancelEnded
			// 
			this.menuItemCancelEnded.Index = 10;
			this.menuItemCancelEnded.Text = "For&tryd afslutning";
			this.menuItemCancelEnded.Click += new System.EventHandler(this.menuItemCancelEnded_Click);
			// 
			// menuItemSeparator4
			// 
			this.menuItemSeparator4.Index = 11;
			this.menuItemSeparator4.Text = "-";
			// 
			// menuItemConfirm
			// 
			this.menuItemConfirm.Index = 12;
			this.menuItemConfirm.Text = "&Bekræft";
			this.menuItemConfirm.Click += new System.EventHandler(this.menuItemConfirm_Click);
			// 
			// menuItemReject
			// 
			this.menuItemReject.Index = 13;
			this.menuItemReject.Text = "&Afvis";
			this.menuItemReject.Click += new System.EventHandler(this.menuItemReject_Click);
			// 
			// CategoryHdr
			// 
			this.CategoryHdr.Text = "Fagkategori";
			this.CategoryHdr.Width = 100;
			// 
			// splitContainer1
			// 
			this.splitContainer1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.splitContainer1.Location = new System.Drawing.Point(136, 0);
			this.splitContainer1.Name = "splitContainer1";
			this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
			// 
			// splitContainer1.Panel1
			// 
			this.splitContainer1.Panel1.Controls.Add(this.listViewLines);
			// 
			// splitContainer1.Panel2
			// 
			this.splitContainer1.Panel2.Controls.Add(this.TextBoxText);
			this.splitContainer1.Size = new System.Drawing.Size(744, 347);
			this.splitContainer1.SplitterDistance = 173;
			this.splitContainer1.TabIndex = 17;
			// 
			// listViewLines
			// 
			this.listViewLines.AllowColumnReorder = true;
			this.listViewLines.AllowColumnSort = true;
			this.listViewLines.AllowColumnToggling = false;
			this.listViewLines.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
			this.listViewLines.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
			this.listViewLines.CheckChangeOnDoubleClick = true;
			this.listViewLines.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewLines.CheckedDataObjects")));
			this.listViewLines.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.DateHdr,
            this.PersonHdr,
            this.TypeHdr,
            this.StatusHdr,
            this.columnHeaderConsentStatus,
            this.columnHeaderCpr,
            this.columnHeaderFirstName,
            this.columnHeaderLastName,
            this.NoteHdr});
			this.listViewLines.ConfigName = "ContinuationView";
			this.listViewLines.ContextMenu = this.contextMenu1;
			this.listViewLines.DataList = null;
			this.listViewLines.DefaultSortedColumnIndex = 0;
			this.listViewLines.Dock = System.Windows.Forms.DockStyle.Fill;
			this.listViewLines.EnableSearch = false;
			this.listViewLines.FitToPage = false;
			this.listViewLines.Font = new System.Drawing.Font("Verdana", 7F);
			this.listViewLines.ForeColor = System.Drawing.Color.Black;
			this.listViewLines.FullRowSelect = true;
			this.listViewLines.GridLines = true;
			this.listViewLines.HideSelection = false;
			this.listViewLines.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem1,
            listViewItem2,
            listViewItem3});
			this.listViewLines.ListViewFormat = null;
			this.listViewLines.Location = new System.Drawing.Point(0, 0);
			this.listViewLines.Name = "listViewLines";
			this.listViewLines.SelectedDataObject = null;
			this.listViewLines.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewLines.SelectedDataObjects")));
			this.listViewLines.Size = new System.Drawing.Size(744, 173);
			this.listViewLines.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.listViewLines.StatusMessageHandler = null;
			this.listViewLines.TabIndex = 13;
			this.listViewLines.Title = "";
			this.listViewLines.UseColoredList = false;
			this.listViewLines.UseCompatibleStateImageBehavior = false;
			this.listViewLines.View = System.Windows.Forms.View.Details;
			this.listViewLines.ItemActivate += new System.EventHandler(this.listViewLines_ItemActivate);
			this.listViewLines.SelectedIndexChanged += new System.EventHandler(this.listViewLines_SelectedIndexChanged);
			// 
			// DateHdr
			// 
			this.DateHdr.Text = "Dato";
			this.DateHdr.Width = 120;
			// 
			// PersonHdr
			// 
			this.PersonHdr.Text = "Fagperson";
			// 
			// TypeHdr
			// 
			this.TypeHdr.Text = "Type";
			this.TypeHdr.Width = 90;
			// 
			// StatusHdr
			// 
			this.StatusHdr.Text = "Status";
			this.StatusHdr.Width = 70;
			// 
			// columnHeaderConsentStatus
			// 
			this.columnHeaderConsentStatus.Text = "Samtykke";
			this.columnHeaderConsentStatus.Width = 70;
			// 
			// columnHeaderCpr
			// 
			this.columnHeaderCpr.Text = "CPR-nr.";
			this.columnHeaderCpr.Width = 100;
			// 
			// columnHeaderFirstName
			// 
			this.columnHeaderFirstName.Text = "Fornavn";
			this.columnHeaderFirstName.Width = 70;
			// 
			// columnHeaderLastName
			// 
			this.columnHeaderLastName.Text = "Efternavn";
			this.columnHeaderLastName.Width = 70;
			// 
			// NoteHdr
			// 
			this.NoteHdr.Text = "Notat";
			this.NoteHdr.Width = 280;
			// 
			// TextBoxText
			// 
			this.TextBoxText.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TextBoxText.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxText.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxText.Location = new System.Drawing.Point(0, 0);
			this.TextBoxText.Multiline = true;
			this.TextBoxText.Name = "TextBoxText";
			this.TextBoxText.ReadOnly = true;
			this.TextBoxText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.TextBoxText.Size = new System.Drawing.Size(744, 170);
			this.TextBoxText.TabIndex = 14;
			// 
			// checkBoxFilterStatusStopped
			// 
			this.checkBoxFilterStatusStopped.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterStatusStopped.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterStatusStopped.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterStatusStopped.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterStatusStopped.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxFilterStatusStopped.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterStatusStopped.Location = new System.Drawing.Point(11, 70);
			this.checkBoxFilterStatusStopped.Name = "checkBoxFilterStatusStopped";
			this.checkBoxFilterStatusStopped.Size = new System.Drawing.Size(115, 16);
			this.checkBoxFilterStatusStopped.TabIndex = 16;
			this.checkBoxFilterStatusStopped.Text = "Afsluttet";
			this.checkBoxFilterStatusStopped.UseVisualStyleBackColor = false;
			this.checkBoxFilterStatusStopped.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterStatusStopped.CheckedChanged += new System.EventHandler(this.checkBoxFilterStatus_CheckedChanged);
			// 
			// checkBoxFilterStatusStarted
			// 
			this.checkBoxFilterStatusStarted.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterStatusStarted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterStatusStarted.Checked = true;
			this.checkBoxFilterStatusStarted.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxFilterStatusStarted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterStatusStarted.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterStatusStarted.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxFilterStatusStarted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterStatusStarted.Location = new System.Drawing.Point(11, 40);
			this.checkBoxFilterStatusStarted.Name = "checkBoxFilterStatusStarted";
			this.checkBoxFilterStatusStarted.Size = new System.Drawing.Size(115, 16);
			this.checkBoxFilterStatusStarted.TabIndex = 15;
			this.checkBoxFilterStatusStarted.Text = "Startet";
			this.checkBoxFilterStatusStarted.UseVisualStyleBackColor = false;
			this.checkBoxFilterStatusStarted.Value = PrireRel.ObdeRa.Framework.choices.yes;
			this.checkBoxFilterStatusStarted.CheckedChanged += new System.EventHandler(this.checkBoxFilterStatus_CheckedChanged);
			// 
			// checkBoxFilterStatusCompleted
			// 
			this.checkBoxFilterStatusCompleted.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterStatusCompleted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterStatusCompleted.Checked = true;
			this.checkBoxFilterStatusCompleted.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxFilterStatusCompleted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterStatusCompleted.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterStatusCompleted.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxFilterStatusCompleted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterStatusCompleted.Location = new System.Drawing.Point(11, 55);
			this.checkBoxFilterStatusCompleted.Name = "checkBoxFilterStatusCompleted";
			this.checkBoxFilterStatusCompleted.Size = new System.Drawing.Size(115, 16);
			this.checkBoxFilterStatusCompleted.TabIndex = 2;
			this.checkBoxFilterStatusCompleted.Text = "Godkendt";
			this.checkBoxFilterStatusCompleted.UseVisualStyleBackColor = false;
			this.checkBoxFilterStatusCompleted.Value = PrireRel.ObdeRa.Framework.choices.yes;
			this.checkBoxFilterStatusCompleted.CheckedChanged += new System.EventHandler(this.checkBoxFilterStatus_CheckedChanged);
			// 
			// checkBoxFilterStatusReplaced
			// 
			this.checkBoxFilterStatusReplaced.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterStatusReplaced.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterStatusReplaced.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterStatusReplaced.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterStatusReplaced.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxFilterStatusReplaced.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterStatusReplaced.Location = new System.Drawing.Point(11, 100);
			this.checkBoxFilterStatusReplaced.Name = "checkBoxFilterStatusReplaced";
			this.checkBoxFilterStatusReplaced.Size = new System.Drawing.Size(115, 16);
			this.checkBoxFilterStatusReplaced.TabIndex = 4;
			this.checkBoxFilterStatusReplaced.Text = "Tilrettet";
			this.checkBoxFilterStatusReplaced.UseVisualStyleBackColor = false;
			this.checkBoxFilterStatusReplaced.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterStatusReplaced.CheckedChanged += new System.EventHandler(this.checkBoxFilterStatus_CheckedChanged);
			// 
			// checkBoxFilterStatusCancelled
			// 
			this.checkBoxFilterStatusCancelled.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterStatusCancelled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterStatusCancelled.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterStatusCancelled.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterStatusCancelled.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxFilterStatusCancelled.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterStatusCancelled.Location = new System.Drawing.Point(11, 85);
			this.checkBoxFilterStatusCancelled.Name = "checkBoxFilterStatusCancelled";
			this.checkBoxFilterStatusCancelled.Size = new System.Drawing.Size(115, 16);
			this.checkBoxFilterStatusCancelled.TabIndex = 3;
			this.checkBoxFilterStatusCancelled.Text = "Fejlmarkeret";
			this.checkBoxFilterStatusCancelled.UseVisualStyleBackColor = false;
			this.checkBoxFilterStatusCancelled.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterStatusCancelled.CheckedChanged += new System.EventHandler(this.checkBoxFilterStatus_CheckedChanged);
			// 
			// buttonSetCancelledStatus
			// 
			this.buttonSetCancelledStatus.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonSetCancelledStatus.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSetCancelledStatus.Enabled = false;
			this.buttonSetCancelledStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSetCancelledStatus.Location = new System.Drawing.Point(25, 230);
			this.buttonSetCancelledStatus.Name = "buttonSetCancelledStatus";
			this.buttonSetCancelledStatus.Size = new System.Drawing.Size(87, 20);
			this.buttonSetCancelledStatus.TabIndex = 10;
			this.buttonSetCancelledStatus.Text = "F&ejlmarker";
			this.buttonSetCancelledStatus.UseVisualStyleBackColor = false;
			this.buttonSetCancelledStatus.Visible = false;
			this.buttonSetCancelledStatus.Click += new System.EventHandler(this.menuItemSetStatusCancelled_Click);
			// 
			// buttonPrintNote
			// 
			this.buttonPrintNote.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonPrintNote.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonPrintNote.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonPrintNote.Location = new System.Drawing.Point(25, 200);
			this.buttonPrintNote.Name = "buttonPrintNote";
			this.buttonPrintNote.Size = new System.Drawing.Size(87, 20);
			this.buttonPrintNote.TabIndex = 11;
			this.buttonPrintNote.Text = "&Udskriv";
			this.buttonPrintNote.UseVisualStyleBackColor = false;
			this.buttonPrintNote.Click += new System.EventHandler(this.buttonUdskrivNotat_Click);
			// 
			// buttonSendLinesToConnectedChildren
			// 
			this.buttonSendLinesToConnectedChildren.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonSendLinesToConnectedChildren.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSendLinesToConnectedChildren.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSendLinesToConnectedChildren.Location = new System.Drawing.Point(25, 260);
			this.buttonSendLinesToConnectedChildren.Name = "buttonSendLinesToConnectedChildren";
			this.buttonSendLinesToConnectedChildren.Size = new System.Drawing.Size(87, 20);
			this.buttonSendLinesToConnectedChildren.TabIndex = 12;
			this.buttonSendLinesToConnectedChildren.Text = "&Send";
			this.buttonSendLinesToConnectedChildren.UseVisualStyleBackColor = false;
			this.buttonSendLinesToConnectedChildren.Click += new System.EventHandler(this.buttonSendLinesToConnectedChildren_Click);
			// 
			// ComboBoxDatePicker
			// 
			this.ComboBoxDatePicker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxDatePicker.Font = new System.Drawing.Font("Verdana", 7F);
			this.ComboBoxDatePicker.ItemHeight = 12;
			this.ComboBoxDatePicker.Location = new System.Drawing.Point(8, 15);
			this.ComboBoxDatePicker.MaxDropDownItems = 25;
			this.ComboBoxDatePicker.Name = "ComboBoxDatePicker";
			this.ComboBoxDatePicker.Size = new System.Drawing.Size(120, 19);
			this.ComboBoxDatePicker.TabIndex = 1;
			this.ComboBoxDatePicker.SelectedIndexChanged += new System.EventHandler(this.ComboBox5_SelectedIndexChanged);
			// 
			// ComboBoxHealthcarePerson
			// 
			this.ComboBoxHealthcarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxHealthcarePerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.ComboBoxHealthcarePerson.ItemHeight = 12;
			this.ComboBoxHealthcarePerson.Location = new System.Drawing.Point(8, 140);
			this.ComboBoxHealthcarePerson.MaxDropDownItems = 25;
			this.ComboBoxHealthcarePerson.Name = "ComboBoxHealthcarePerson";
			this.ComboBoxHealthcarePerson.Size = new System.Drawing.Size(120, 19);
			this.ComboBoxHealthcarePerson.TabIndex = 6;
			this.ComboBoxHealthcarePerson.SelectedIndexChanged += new System.EventHandler(this.ComboBoxHealthcarePerson_SelectedIndexChanged);
			// 
			// Label4
			// 
			this.Label4.BackColor = System.Drawing.Color.Transparent;
			this.Label4.ForeColor = System.Drawing.Color.Black;
			this.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label4.Location = new System.Drawing.Point(8, 125);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(120, 16);
			this.Label4.TabIndex = 5;
			this.Label4.Text = "Fag&person";
			// 
			// ComboBoxCategory
			// 
			this.ComboBoxCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxCategory.Font = new System.Drawing.Font("Verdana", 7F);
			this.ComboBoxCategory.ItemHeight = 12;
			this.ComboBoxCategory.Items.AddRange(new object[] {
            "Alle",
            "Kommunallæge",
            "Sundhedsplejerske",
            "Fysioterapeut",
            "Administration",
            "Ergoterapeut",
            "Diætist"});
			this.ComboBoxCategory.Location = new System.Drawing.Point(8, 305);
			this.ComboBoxCategory.MaxDropDownItems = 25;
			this.ComboBoxCategory.Name = "ComboBoxCategory";
			this.ComboBoxCategory.Size = new System.Drawing.Size(120, 19);
			this.ComboBoxCategory.TabIndex = 8;
			this.ComboBoxCategory.Visible = false;
			this.ComboBoxCategory.SelectedIndexChanged += new System.EventHandler(this.ComboBox1_SelectedIndexChanged);
			// 
			// Label2
			// 
			this.Label2.BackColor = System.Drawing.Color.Transparent;
			this.Label2.ForeColor = System.Drawing.Color.Black;
			this.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label2.Location = new System.Drawing.Point(8, 290);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(96, 16);
			this.Label2.TabIndex = 7;
			this.Label2.Text = "Fag&kategori";
			this.Label2.Visible = false;
			// 
			// LabelDate
			// 
			this.LabelDate.BackColor = System.Drawing.Color.Transparent;
			this.LabelDate.ForeColor = System.Drawing.Color.Black;
			this.LabelDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDate.Location = new System.Drawing.Point(8, 0);
			this.LabelDate.Name = "LabelDate";
			this.LabelDate.Size = new System.Drawing.Size(88, 16);
			this.LabelDate.TabIndex = 0;
			this.LabelDate.Text = "&Vis";
			// 
			// buttonAdd
			// 
			this.buttonAdd.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonAdd.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonAdd.Location = new System.Drawing.Point(25, 170);
			this.buttonAdd.Name = "buttonAdd";
			this.buttonAdd.Size = new System.Drawing.Size(87, 20);
			this.buttonAdd.TabIndex = 9;
			this.buttonAdd.Text = "&Opret";
			this.buttonAdd.UseVisualStyleBackColor = false;
			this.buttonAdd.Click += new System.EventHandler(this.buttonAdd_Click);
			// 
			// tabControlContinuation
			// 
			this.tabControlContinuation.AllowCloseTabs = false;
			this.tabControlContinuation.AllowTabReordering = false;
			this.tabControlContinuation.Location = new System.Drawing.Point(0, 0);
			this.tabControlContinuation.Name = "tabControlContinuation";
			this.tabControlContinuation.SelectedIndex = 0;
			this.tabControlContinuation.Size = new System.Drawing.Size(200, 100);
			this.tabControlContinuation.SwitchPageViaKeyboard = true;
			this.tabControlContinuation.TabIndex = 0;
			// 
			// ctrlContinuationView
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.splitContainer1);
			this.Controls.Add(this.checkBoxFilterStatusStopped);
			this.Controls.Add(this.checkBoxFilterStatusStarted);
			this.Controls.Add(this.checkBoxFilterStatusCompleted);
			this.Controls.Add(this.checkBoxFilterStatusReplaced);
			this.Controls.Add(this.checkBoxFilterStatusCancelled);
			this.Controls.Add(this.buttonSetCancelledStatus);
			this.Controls.Add(this.buttonPrintNote);
			this.Controls.Add(this.buttonSendLinesToConnectedChildren);
			this.Controls.Add(this.ComboBoxDatePicker);
			this.Controls.Add(this.ComboBoxHealthcarePerson);
			this.Controls.Add(this.Label4);
			this.Controls.Add(this.ComboBoxCategory);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.LabelDate);
			this.Controls.Add(this.buttonAdd);
			this.Name = "ctrlContinuationView";
			this.Size = new System.Drawing.Size(880, 347);
			this.splitContainer1.Panel1.ResumeLayout(false);
			this.splitContainer1.Panel2.ResumeLayout(false);
			this.splitContainer1.Panel2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
			this.splitContainer1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		#region Event handling
		/// <summary>
		/// These events are raised by the handlers below. The control acts on only two requests
		/// itself: printing the whole list and removing columns.
		/// </summary>
		public event EventHandler<OpenEventArgs> Open;
		public event EventHandler Add;
		public event EventHandler PreviewItem;
		public event EventHandler SendLinesToConnectedChildren;
		public event EventHandler PrintSelected;
		public event EventHandler PrintAll;
		public event System.EventHandler<StatusChangeEventArgs> ChangeStatus;
		public event System.EventHandler<UndoStatusChangeEventArgs> UndoStatusChange;
		public event EventHandler Confirm;
		public event EventHandler Reject;
		public event EventHandler End;
		public event EventHandler CancelEnded;
		#endregion
		/// <summary>
		/// Raised with null arguments by the date, person and category combo boxes and by every
		/// status check box. A handler must read the controls' current values to rebuild the list.
		/// </summary>
		public event EventHandler FilterList;
		public ctrlContinuationView()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// This must run after InitializeComponent has set the container's height. For example,
			// a height of 347 gives (int)208.2 = 208, so the list takes about 60% and the text
			// pane gets the rest.
			splitContainer1.SplitterDistance = (int)(splitContainer1.Height * 0.6);
		}

		private void buttonAdd_Click(object sender, System.EventArgs e)
		{
			OnAdd(EventArgs.Empty);
		}

    private void buttonSendLinesToConnectedChildren_Click(object sender, EventArgs e)
    {
      // Clicking Send does nothing unless a handler is attached to
      // SendLinesToConnectedChildren.
      SendLinesToConnectedChildren?.Invoke(sender, e);
    }

		private void listViewLines_ItemActivate(object sender, System.EventArgs e)
		{
			// Double-click or Enter on a row takes the same path as the Open menu item: the
			// selected ContinuationItem objects are wrapped in OpenEventArgs.
			OnOpen(new OpenEventArgs(listViewLines.SelectedObjectsOfType<ContinuationItem>()));
		}

		private void listViewLines_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Passes null arguments, so a handler has to read the list's selection to decide what
			// to preview.
			PreviewItem(this, null);
		}

    private void ComboBox1_SelectedIndexChanged(object sender, System.EventArgs e)
    {
      FilterList?.Invoke(this, null);
    }

    private void ComboBoxHealthcarePerson_SelectedIndexChanged(object sender, System.EventArgs e)
    {
      FilterList?.Invoke(this, null);
    }

    private void ComboBox5_SelectedIndexChanged(object sender, System.EventArgs e)
    {
      FilterList?.Invoke(this, null);
    }

    private void checkBoxFilterStatus_CheckedChanged(object sender, System.EventArgs e)
    {
      FilterList?.Invoke(this, null);
    }

    private void menuItem1_Click(object sender, System.EventArgs e)
    {
      // Prints the list view directly instead of raising an event.
      listViewLines.Print("", "Kontinuation", true, true);
    }

    private void buttonUdskrivNotat_Click(object sender, EventArgs e)
    {
      // The Udskriv button prints the selected lines when any are selected, and otherwise asks for
      // all lines.
      if (listViewLines.SelectedItems.Count > 0)
      {
        PrintSelected(this, null);
      }
      else
      {
        PrintAll(this, null);
      }
    }

    private void menuItem2_Click(object sender, EventArgs e)
    {
      // Unlike the button, this menu item raises PrintAll only when the list holds objects. With
      // neither a selection nor objects, nothing happens.
      if (listViewLines.SelectedItems.Count > 0)
      {
        PrintSelected(this, null);
      }
      else if (listViewLines.Objects.Count > 0)
      {
        PrintAll(this, null);
      }
    }

    /// <summary>
    /// Hides the CPR-number and name columns. The caller decides when these columns do not apply.
    /// </summary>
    internal void RemoveClassSpecificColumns()
    {
      listViewLines.Columns.Remove(columnHeaderCpr);
      listViewLines.Columns.Remove(columnHeaderFirstName);
      listViewLines.Columns.Remove(columnHeaderLastName);
    }

    private void menuItemSetStatusCancelled_Click(object sender, EventArgs e)
    {
      // Both the cancel button and the cancel menu item come here, asking for
      // DiagnoseStatus.CANCELLED on the selected items.
      this.OnStatusChange(new StatusChangeEventArgs(listViewLines.SelectedObjectsOfType<ContinuationItem>(), DiagnoseStatus.CANCELLED));
    }

    private void menuItemUndoSetStatusCancelled_Click(object sender, EventArgs e)
    {
      this.OnUndoStatusChange(new UndoStatusChangeEventArgs(listViewLines.SelectedObjectsOfType<ContinuationItem>()));
    }

    /// <summary>
    /// Protected virtual, so a subclass can intercept status requests before subscribers see them.
    /// </summary>
    protected virtual void OnStatusChange(StatusChangeEventArgs args)
    {
      ChangeStatus?.Invoke(this, args);
    }

    protected virtual void OnUndoStatusChange(UndoStatusChangeEventArgs args)
    {
      UndoStatusChange?.Invoke(this, args);
    }

    private void menuItemConfirm_Click(object sender, EventArgs e)
    {
      // Confirm, Reject, End and CancelEnded pass the menu's own EventArgs on and carry no
      // selection. A handler reads the selection from the list.
      Confirm?.Invoke(this, e);
    }

    private void menuItemReject_Click(object sender, EventArgs e)
    {
      Reject?.Invoke(this, e);
    }

    private void menuItemEnd_Click(object sender, EventArgs e)
    {
      End?.Invoke(this, e);
    }

    private void menuItemCancelEnded_Click(object sender, EventArgs e)
    {
      CancelEnded?.Invoke(this, e);
    }

    private void menuItemOpen_Click(object sender, EventArgs e)
    {
      OnOpen(new OpenEventArgs(listViewLines.SelectedObjectsOfType<ContinuationItem>()));
    }

    /// <summary>
    /// Public, so code outside the control can also raise Open with its own set of items.
    /// </summary>
    public virtual void OnOpen(OpenEventArgs e)
    {
      Open?.Invoke(this, e);
    }

    private void menuItemCreate_Click(object sender, EventArgs e)
    {
      OnAdd(EventArgs.Empty);
    }

    /// <summary>
    /// Both the Opret button and the Opret menu item raise Add through this method.
    /// </summary>
    public virtual void OnAdd(EventArgs e)
    {
      Add?.Invoke(this, e);
    }

    private void contextMenu1_Popup(object sender, EventArgs e)
    {
      // Runs each time the menu opens, so the enabled state follows the current selection.
      var hasSelectedRow = listViewLines.SelectedItems.Count > 0;

      menuItemOpen.Enabled = hasSelectedRow;

      // Every item that acts on selected rows is disabled when no row is selected. Create and
      // Print list are left as they are.
      menuItemPrintSelected.Enabled = menuItemSetStatusCancelled.Enabled = menuItemUndoSetStatusCancelled.Enabled = menuItemCancelEnded.Enabled = menuItemReject.Enabled = menuItemConfirm.Enabled = menuItemEnd.Enabled = hasSelectedRow;
    }
  }
}
