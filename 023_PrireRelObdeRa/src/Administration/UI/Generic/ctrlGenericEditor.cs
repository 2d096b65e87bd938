/*
 * Builds a two-pane list/edit screen around an IGenericEditable supplied by the caller. The
 * designer part lays out a list panel docked left, a splitter, and an edit panel filling the rest,
 * plus a context menu with create and delete items. init then fills the list pane with a details
 * ListView whose columns and format come from the editable. It hosts the editable's editControl in
 * the edit pane and adds a save button to it. The constructor must run InitializeComponent, store
 * the editable and call init in that order, because init reads both the designer's panels and the
 * editable.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;
using System.Diagnostics;

using log4net;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Administration.UI.Generic
{
	public class ctrlGenericEditor : System.Windows.Forms.UserControl
	{

        protected DataList DL;

        private System.Windows.Forms.Panel panelMain;
        private System.Windows.Forms.Panel panelList;
        private PrireRel.ObdeRa.Controls.Panel panelEdit;
        private System.Windows.Forms.Splitter splitter1;
        internal PrireRel.ObdeRa.Controls.ListView CLV;
        internal System.Windows.Forms.ContextMenu contextMenuList;
        internal System.Windows.Forms.MenuItem menuItemNew;
        internal System.Windows.Forms.MenuItem menuItemDelete;

        private IGenericEditable _editCtrl;
        internal PrireRel.ObdeRa.Controls.Button buttonSave;


        /// <summary>
        /// The argument is stored before init runs because init reads its columns, view format and
        /// editControl on every non-design-mode path.
        /// </summary>
        public ctrlGenericEditor(IGenericEditable editCtrl)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            this._editCtrl = editCtrl;
            init();
        }

        private void init()
        {
            // Skipping this block in design mode keeps the designer from touching _editCtrl, which
            // it has no way to supply.
            if (!DesignMode)
            {
                this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
                this.buttonSave.Text = "&Gem";
                this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));


                this.CLV = new PrireRel.ObdeRa.Controls.ListView();
                this.panelList.Controls.Add(CLV);
                this.CLV.Dock = DockStyle.Fill;
                this.CLV.HideSelection = false;
                // One column is added per name, in the editable's order, so the list's view format
                // has to match that column order.
                foreach (string colName in this._editCtrl.ColumnNames)
                {
                    ColumnHeader col = new ColumnHeader();
                    col.Text = colName;
                    this.CLV.Columns.Add(col);
                }
                this.CLV.View = View.Details;

                this.CLV.ListViewFormat = this._editCtrl.ViewFormat;

                this.CLV.UseColoredList = false;
                this.CLV.ContextMenu = this.contextMenuList;

                this.panelEdit.Controls.Add(this._editCtrl.editControl);
                this._editCtrl.editControl.Dock = DockStyle.Fill;
                System.Windows.Forms.Control c = (System.Windows.Forms.Control)this._editCtrl;

                this.buttonSave.Width = 50;
                this._editCtrl.editControl.Controls.Add(buttonSave);
                // The button sits 10 pixels in from the edit control's bottom-right corner,
                // measured at this moment; for a 624-wide control and a 50-wide button, Left = 624
                // - 50 - 10 = 564. The bottom-right Anchor keeps that gap when the control is
                // resized.
                buttonSave.Left = this._editCtrl.editControl.Width - buttonSave.Width - 10;
                buttonSave.Top = this._editCtrl.editControl.Height - buttonSave.Height - 10;


                // Editing and saving start disabled, so nothing can be saved before an item is
                // chosen.
                buttonSave.Enabled = false;
                this._editCtrl.editControl.Enabled = false;


                // Editables that also implement IGenericEditableWithContextMenu get the same
                // create/delete menu instance as the list.
                if (typeof(IGenericEditableWithContextMenu).IsAssignableFrom(this._editCtrl.GetType()))
                    ((IGenericEditableWithContextMenu)this._editCtrl).ContextMenu = this.contextMenuList;
            }
        }


        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.panelMain = new System.Windows.Forms.Panel();
            this.panelEdit = new PrireRel.ObdeRa.Controls.Panel();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.panelList = new System.Windows.Forms.Panel();
            this.contextMenuList = new System.Windows.Forms.ContextMenu();
            this.menuItemNew = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.panelMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMain
            // 
            this.panelMain.Controls.Add(this.panelEdit);
            this.panelMain.Controls.Add(this.splitter1);
            this.panelMain.Controls.Add(this.panelList);
            this.panelMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMain.Location = new System.Drawing.Point(0, 0);
            this.panelMain.Name = "panelMain";
            this.panelMain.Size = new System.Drawing.Size(776, 416);
            this.panelMain.TabIndex = 0;
            // 
            // panelEdit
            // 
            this.panelEdit.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelEdit.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEdit.DockPadding.All = 1;
            this.panelEdit.Location = new System.Drawing.Point(152, 0);
            this.panelEdit.Name = "panelEdit";
            this.panelEdit.Size = new System.Drawing.Size(624, 416);
            this.panelEdit.TabIndex = 1;
            // 
            // splitter1
            // 
            this.splitter1.Location = new System.Drawing.Point(144, 0);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(8, 416);
            this.splitter1.TabIndex = 2;
            this.splitter1.TabStop = false;
            // 
            // panelList
            // 
            this.panelList.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelList.Location = new System.Drawing.Point(0, 0);
            this.panelList.Name = "panelList";
            this.panelList.Size = new System.Drawing.Size(144, 416);
            this.panelList.TabIndex = 0;
            // 
            // contextMenuList
            // 
            this.contextMenuList.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                             this.menuItemNew,
                                                                                             this.menuItemDelete});
            // 
            // menuItemNew
            // 
            this.menuItemNew.Index = 0;
            this.menuItemNew.Text = "&Opret ny";
            // 
            // menuItemDelete
            // 
            this.menuItemDelete.Index = 1;
            this.menuItemDelete.Text = "&Slet";
            // 
            // ctrlGenericEditor
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.panelMain);
            this.Name = "ctrlGenericEditor";
            this.Size = new System.Drawing.Size(776, 416);
            this.panelMain.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion


    }
}
