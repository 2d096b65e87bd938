/*
 * A user control that lets the user tick persons in a two-column list (CPR, name), under a title
 * bar, with OK, Cancel and a "select all" box. The select-all box checks or unchecks every row.
 * Each row change re-evaluates whether OK is enabled and mirrors the select-all box. The
 * CheckedListBox handlers keep at most one item checked in whichever list raises them.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Resources;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using CheckedListBox = System.Windows.Forms.CheckedListBox;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public partial class ctrlPersonSelector : System.Windows.Forms.UserControl 
    {
        public ctrlPersonSelector()
        {
            //This call is required by the Windows Form Designer.
            InitializeComponent();
        }

        /// <summary>
        /// Replaces the designer's default caption in the title bar with the given text.
        /// </summary>
        public ctrlPersonSelector(string windowTitle) : this()
        {
            labelTitle.Text = windowTitle;
        }

        private void CheckedListBoxPersons_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            CheckedListBox checkedBox = sender as CheckedListBox;
            // Only a change to Checked is acted on, so unchecking an item is always allowed.
            if (checkedBox == null || e.NewValue != CheckState.Checked)
            {
                return;
            }
            SetSelected(checkedBox, e.Index);
        }

        private void CheckedListBoxDistricts_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            CheckedListBox checkedBox = sender as CheckedListBox;
            if (checkedBox == null || e.NewValue != CheckState.Checked)
            {
                return;
            }

            SetSelected(checkedBox, e.Index);
        }

        /// <summary>
        /// ItemCheck fires before the new state is applied, so this unchecks every other checked
        /// item. Example: item 2 is checked and the user checks item 4. Item 2 is unchecked, and
        /// item 4 becomes checked once the event completes.
        /// </summary>
        private static void SetSelected(CheckedListBox chkLstBox, int indexSelected)
        {
            foreach (int indexChecked in chkLstBox.CheckedIndices)
            {
                // Validate if the checked index is the last selected item
                if (indexChecked != indexSelected)
                {
                    // Uncheck all checked items but the last selected item
                    chkLstBox.SetItemChecked(indexChecked, false);
                }
            }
        }

        #region Windows Form Designer generated code

        //Required method for Designer support - do not modify
        //the contents of this method with the code editor.
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlPersonSelector));
            this.panel1 = new System.Windows.Forms.Panel();
            this.groupBoxChildren = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listViewPersons = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderChildCpr = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.buttonOK = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.labelTitle = new System.Windows.Forms.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.checkBoxAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.groupBoxChildren.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Dock = DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 16);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(440, 16);
            this.panel1.TabIndex = 3;
            // 
            // groupBoxChildren
            // 
            this.groupBoxChildren.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxChildren.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.groupBoxChildren.Controls.Add(this.listViewPersons);
            this.groupBoxChildren.Location = new System.Drawing.Point(0, 32);
            this.groupBoxChildren.Name = "groupBoxChildren";
            this.groupBoxChildren.Size = new System.Drawing.Size(440, 523);
            this.groupBoxChildren.TabIndex = 0;
            this.groupBoxChildren.TabStop = false;
            this.groupBoxChildren.Text = "Personer";
            // 
            // listViewPersons
            // 
            this.listViewPersons.AllowColumnReorder = true;
            this.listViewPersons.AllowColumnSort = true;
            this.listViewPersons.AllowColumnToggling = false;
            this.listViewPersons.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.listViewPersons.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
            this.listViewPersons.CheckBoxes = true;
            this.listViewPersons.CheckChangeOnDoubleClick = true;
            this.listViewPersons.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewPersons.CheckedDataObjects")));
            this.listViewPersons.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderChildCpr,
            this.columnHeaderName});
            this.listViewPersons.ConfigName = "listViewChildrenMultiBook";
            this.listViewPersons.DataList = null;
            this.listViewPersons.DefaultSortedColumnIndex = 0;
            this.listViewPersons.Dock = DockStyle.Fill;
            this.listViewPersons.EnableSearch = false;
            this.listViewPersons.FitToPage = false;
            this.listViewPersons.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewPersons.ForeColor = System.Drawing.Color.Black;
            this.listViewPersons.FullRowSelect = true;
            this.listViewPersons.GridLines = true;
            this.listViewPersons.ListViewFormat = null;
            this.listViewPersons.Location = new System.Drawing.Point(4, 19);
            this.listViewPersons.Name = "listViewPersons";
            this.listViewPersons.SelectedDataObject = null;
            this.listViewPersons.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewPersons.SelectedDataObjects")));
            this.listViewPersons.Size = new System.Drawing.Size(432, 498);
            this.listViewPersons.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewPersons.StatusMessageHandler = null;
            this.listViewPersons.TabIndex = 6;
            this.listViewPersons.Title = "";
            this.listViewPersons.UseColoredList = false;
            this.listViewPersons.UseCompatibleStateImageBehavior = false;
            this.listViewPersons.View = System.Windows.Forms.View.Details;
            this.listViewPersons.ItemChecked += new System.Windows.Forms.ItemCheckedEventHandler(this.listViewPersons_ItemChecked);
            // 
            // columnHeaderChildCpr
            // 
            this.columnHeaderChildCpr.Text = "CPR";
            this.columnHeaderChildCpr.Width = 147;
            // 
            // columnHeaderName
            // 
            this.columnHeaderName.Text = "Navn";
            this.columnHeaderName.Width = 280;
            // 
            // buttonOK
            // 
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
            this.buttonOK.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonOK.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonOK.Location = new System.Drawing.Point(296, 565);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(64, 20);
            this.buttonOK.TabIndex = 8;
            this.buttonOK.Text = "&OK";
            this.buttonOK.UseVisualStyleBackColor = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
            this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(368, 565);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 9;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(0, 0);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(440, 16);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "Vælg personer";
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
            // checkBoxAll
            // 
            this.checkBoxAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAll.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxAll.Location = new System.Drawing.Point(4, 564);
            this.checkBoxAll.Name = "checkBoxAll";
            this.checkBoxAll.Size = new System.Drawing.Size(118, 24);
            this.checkBoxAll.TabIndex = 10;
            this.checkBoxAll.Text = "Vælg alle";
            this.checkBoxAll.UseVisualStyleBackColor = false;
            this.checkBoxAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAll.CheckedChanged += new System.EventHandler(this.checkBoxAll_CheckedChanged);
            // 
            // ctrlPersonSelector
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.checkBoxAll);
            this.Controls.Add(this.groupBoxChildren);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.labelTitle);
            this.Name = "ctrlPersonSelector";
            this.Size = new System.Drawing.Size(440, 595);
            this.groupBoxChildren.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

        private void checkBoxAll_CheckedChanged(object sender, EventArgs e)
        {
            var checkbox = sender as PrireRel.ObdeRa.Controls.CheckBox;
            // Senders that are not this CheckBox type are ignored.
            if (checkbox != null)
            {
                if (checkbox.Checked)
                {
                    listViewPersons.CheckAllItems();
                }
                else
                {
                    listViewPersons.UnCheckAllItems();
                }
            }
        }
        private void listViewPersons_ItemChecked(object sender, ItemCheckedEventArgs e)
        {
            // OK is enabled only while at least one row is checked. For example, 0 of 5 checked
            // disables it.
            buttonOK.Enabled = listViewPersons.CheckedItems.Count > 0;

            if (listViewPersons.CheckedItems.Count == listViewPersons.Items.Count)
            {
                if (checkBoxAll.Checked == false)
                {
                    // The handler is detached so that syncing the box does not call CheckAllItems.
                    checkBoxAll.CheckedChanged -= checkBoxAll_CheckedChanged;
                    checkBoxAll.Checked = true;
                    checkBoxAll.CheckedChanged += checkBoxAll_CheckedChanged;
                }
            }
            else
            if (checkBoxAll.Checked == true)
            {
                // Without detaching, clearing the box would uncheck every row. Example: with 5
                // rows, unchecking one gives 4 ≠ 5, and the other 4 must stay checked.
                checkBoxAll.CheckedChanged -= checkBoxAll_CheckedChanged;
                checkBoxAll.Checked = false;
                checkBoxAll.CheckedChanged += checkBoxAll_CheckedChanged;
            }
        }
    }
}
