/*
 * A WinForms user control that lists document-store entries and offers actions on them through a
 * right-click menu, drag and drop, and item activation. It does no document work itself: each menu
 * click, drop or drag is re-raised as a public event, and the hosting code performs the action.
 * The one piece of logic runs when the context menu pops up. There the control enables or disables
 * items from the selected documents' first status id, their Priviledged flag, the LORVAFENDentist
 * role and EnableNemSMS, and it stores the message pickup id in the Reply item's Tag, which
 * menuItemReply_Click later reads.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Data;
using static PrireRel.Framework.Statics;
using PrireRel.General;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.DocumentStore.UI
{
    public class CtrlDocumentStore : UserControl
    {
        internal PrireRel.ObdeRa.Controls.ListView cleverListView1;
        private ColumnHeader columnFileName;
        private ColumnHeader columnCreated;
        private ColumnHeader columnCreatedBy;
        private ColumnHeader columnStatus;
        private ColumnHeader columnDocumentType;
        private ColumnHeader columnStatusChanged;
        private ColumnHeader columnStatusChangedBy;
        private ColumnHeader columnDescription;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowDeletedFiles;
        private MenuItem menuItem4;
        private MenuItem menuItem7;
        private MenuItem menuItemOpen;
        private MenuItem menuItemCreate;
        private MenuItem menuItemEdit;
        private MenuItem menuItemHide;
        private MenuItem menuItemDelete;
        private MenuItem menuItemRecover;
        /// <summary>
        /// Internal so the owning code can reach these items; the Popup handler enables both of
        /// them only when EnableNemSMS is true.
        /// </summary>
        internal MenuItem menuItemSendToNemSMS;
        internal MenuItem menuItemCreateMailboxDocument;
        internal ContextMenu contextMenuDocumentStore;
        private System.ComponentModel.Container components;
        private MenuItem menuItemViewDetails;
        private MenuItem menuItem1;
        private MenuItem menuItemApprove;
        internal MenuItem menuItemReply;
        private MenuItem menuItem2;
        internal PrireRel.ObdeRa.Controls.Button buttonAttach;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        private ColumnHeader columnSentToNemSMS;

        /// <summary>
        /// Each event below is raised by exactly one handler in this control. Several of them pass
        /// this as the sender, while OpenDocumentStore, CreateDocumentStore and
        /// OpenDocumentStoreClick pass a null sender, so handlers must not rely on the sender.
        /// </summary>
        public event EventHandler OpenDocumentStore;

        public event EventHandler CreateDocumentStore;

        public event DragEventHandler DragDropCreateDocumentStore;

        public event ItemDragEventHandler DragDropDocumentFromDocumentStore;

        public event EventHandler ApproveDocumentStore;

        public event EventHandler OpenDocumentStoreClick;

        public event EventHandler HideDocumentStore;

        public event EventHandler EditDocumentStore;

        public event EventHandler DeleteDocumentStore;

        public event EventHandler RecoverDocumentStore;

        public event EventHandler ShowDeletedFiles;

        public event EventHandler ShowDocumentStoreHistory;

        public event EventHandler<ReplyToDKALIncomingEventArgs> ReplyToMessage;

        /// <summary>
        /// Controls whether Reply, Send to digital mailbox and Create mailbox document can be
        /// enabled in the context menu; it is false until the host sets it.
        /// </summary>
        internal bool EnableNemSMS { get; set; }

        public CtrlDocumentStore()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Designer Generated Code

        /// <summary>
        /// Builds the menu and the list. The Reply item starts disabled, the sent-to-mailbox column
        /// starts at width 0, and the Ins, Ctrl+R, Del and Shift+Ins shortcuts work even though
        /// their text is hidden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PrireRel.ObdeRa.DocumentStore.UI.CtrlDocumentStore));
            this.contextMenuDocumentStore = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemEdit = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuItemViewDetails = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemApprove = new System.Windows.Forms.MenuItem();
            this.menuItemHide = new System.Windows.Forms.MenuItem();
            this.menuItem7 = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.menuItemRecover = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.menuItemSendToNemSMS = new System.Windows.Forms.MenuItem();
            this.menuItemReply = new System.Windows.Forms.MenuItem();
            this.menuItemCreateMailboxDocument = new System.Windows.Forms.MenuItem();
            this.checkBoxShowDeletedFiles = new PrireRel.ObdeRa.Controls.CheckBox();
            this.cleverListView1 = new PrireRel.ObdeRa.Controls.ListView();
            this.columnFileName = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentType = new System.Windows.Forms.ColumnHeader();
            this.columnDescription = new System.Windows.Forms.ColumnHeader();
            this.columnCreated = new System.Windows.Forms.ColumnHeader();
            this.columnCreatedBy = new System.Windows.Forms.ColumnHeader();
            this.columnStatus = new System.Windows.Forms.ColumnHeader();
            this.columnStatusChanged = new System.Windows.Forms.ColumnHeader();
            this.columnStatusChangedBy = new System.Windows.Forms.ColumnHeader();
            this.columnSentToNemSMS = new System.Windows.Forms.ColumnHeader();
            this.buttonAttach = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // contextMenuDocumentStore
            // 
            this.contextMenuDocumentStore.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemEdit,
            this.menuItem4,
            this.menuItemViewDetails,
            this.menuItem1,
            this.menuItemApprove,
            this.menuItemHide,
            this.menuItem7,
            this.menuItemDelete,
            this.menuItemRecover,
            this.menuItem2,
            this.menuItemSendToNemSMS,
            this.menuItemReply,
            this.menuItemCreateMailboxDocument});
            this.contextMenuDocumentStore.Popup += new System.EventHandler(this.contextMenuDocumentStore_Popup);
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
            this.menuItemCreate.Shortcut = System.Windows.Forms.Shortcut.Ins;
            this.menuItemCreate.ShowShortcut = false;
            this.menuItemCreate.Text = "Opret";
            this.menuItemCreate.Click += new System.EventHandler(this.menuItemCreate_Click);
            // 
            // menuItemEdit
            // 
            this.menuItemEdit.Index = 2;
            this.menuItemEdit.Shortcut = System.Windows.Forms.Shortcut.CtrlR;
            this.menuItemEdit.ShowShortcut = false;
            this.menuItemEdit.Text = "Rediger";
            this.menuItemEdit.Click += new System.EventHandler(this.menuItemEdit_Click);
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 3;
            this.menuItem4.Text = "-";
            // 
            // menuItemViewDetails
            // 
            this.menuItemViewDetails.Index = 4;
            this.menuItemViewDetails.Text = "Se detaljer (Alt+Enter)";
            this.menuItemViewDetails.Click += new System.EventHandler(this.menuItemViewDetails_Click);
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 5;
            this.menuItem1.Text = "-";
            // 
            // menuItemApprove
            // 
            this.menuItemApprove.Index = 6;
            this.menuItemApprove.Text = "Godkend";
            this.menuItemApprove.Click += new System.EventHandler(this.menuItemApprove_Click);
            // 
            // menuItemHide
            // 
            this.menuItemHide.Index = 7;
            this.menuItemHide.Text = "Beskyt";
            this.menuItemHide.Click += new System.EventHandler(this.menuItemHide_Click);
            // 
            // menuItem7
            // 
            this.menuItem7.Index = 8;
            this.menuItem7.Text = "-";
            // 
            // menuItemDelete
            // 
            this.menuItemDelete.Index = 9;
            this.menuItemDelete.Shortcut = System.Windows.Forms.Shortcut.Del;
            this.menuItemDelete.ShowShortcut = false;
            this.menuItemDelete.Text = "Slet";
            this.menuItemDelete.Click += new System.EventHandler(this.menuItemDelete_Click);
            // 
            // menuItemRecover
            // 
            this.menuItemRecover.Index = 10;
            this.menuItemRecover.Shortcut = System.Windows.Forms.Shortcut.ShiftIns;
            this.menuItemRecover.ShowShortcut = false;
            this.menuItemRecover.Text = "Gendan";
            this.menuItemRecover.Click += new System.EventHandler(this.menuItemRecover_Click);
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 11;
            this.menuItem2.Text = "-";
            // 
            // menuItemSendToNemSMS
            // 
            this.menuItemSendToNemSMS.Index = 12;
            this.menuItemSendToNemSMS.Text = "Send til digital postkasse";
            // 
            // menuItemReply
            // 
            this.menuItemReply.Enabled = false;
            this.menuItemReply.Index = 13;
            this.menuItemReply.Text = "Besvar";
            this.menuItemReply.Click += new System.EventHandler(this.menuItemReply_Click);
            // 
            // menuItemCreateMailboxDocument
            // 
            this.menuItemCreateMailboxDocument.Index = 14;
            this.menuItemCreateMailboxDocument.Text = "Opret nyt postkassedokument";
            // 
            // checkBoxShowDeletedFiles
            // 
            this.checkBoxShowDeletedFiles.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowDeletedFiles.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowDeletedFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowDeletedFiles.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowDeletedFiles.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowDeletedFiles.Location = new System.Drawing.Point(688, 372);
            this.checkBoxShowDeletedFiles.Name = "checkBoxShowDeletedFiles";
            this.checkBoxShowDeletedFiles.Size = new System.Drawing.Size(160, 24);
            this.checkBoxShowDeletedFiles.TabIndex = 2;
            this.checkBoxShowDeletedFiles.Text = "Vis slettede dokumenter";
            this.checkBoxShowDeletedFiles.UseVisualStyleBackColor = false;
            this.checkBoxShowDeletedFiles.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxShowDeletedFiles.Click += new System.EventHandler(this.checkBoxShowDeletedFiles_Click);
            // 
            // cleverListView1
            // 
            this.cleverListView1.AllowColumnReorder = true;
            this.cleverListView1.AllowColumnSort = true;
            this.cleverListView1.AllowColumnToggling = true;
            this.cleverListView1.AllowDrop = true;
            this.cleverListView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListView1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cleverListView1.CheckChangeOnDoubleClick = true;
            this.cleverListView1.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.CheckedDataObjects")));
            this.cleverListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnFileName,
            this.columnDocumentType,
            this.columnDescription,
            this.columnCreated,
            this.columnCreatedBy,
            this.columnStatus,
            this.columnStatusChanged,
            this.columnStatusChangedBy,
            this.columnSentToNemSMS});
            this.cleverListView1.ConfigName = "DocumentStore";
            this.cleverListView1.DataList = null;
            this.cleverListView1.DefaultSortedColumnIndex = 0;
            this.cleverListView1.EnableSearch = false;
            this.cleverListView1.FitToPage = false;
            this.cleverListView1.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListView1.ForeColor = System.Drawing.Color.Black;
            this.cleverListView1.FullRowSelect = true;
            this.cleverListView1.GridLines = true;
            this.cleverListView1.HideSelection = false;
            this.cleverListView1.ListViewFormat = null;
            this.cleverListView1.Location = new System.Drawing.Point(0, 0);
            this.cleverListView1.Name = "cleverListView1";
            this.cleverListView1.SelectedDataObject = null;
            this.cleverListView1.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.SelectedDataObjects")));
            this.cleverListView1.Size = new System.Drawing.Size(855, 368);
            this.cleverListView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListView1.StatusMessageHandler = null;
            this.cleverListView1.TabIndex = 1;
            this.cleverListView1.Title = "";
            this.cleverListView1.UseColoredList = false;
            this.cleverListView1.UseCompatibleStateImageBehavior = false;
            this.cleverListView1.View = System.Windows.Forms.View.Details;
            this.cleverListView1.ItemActivate += new System.EventHandler(this.cleverListView1_Click);
            this.cleverListView1.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.cleverListView1_ItemDrag);
            this.cleverListView1.DragDrop += new System.Windows.Forms.DragEventHandler(this.cleverListView1_DragDrop);
            this.cleverListView1.DragEnter += new System.Windows.Forms.DragEventHandler(this.cleverListView1_DragEnter);
            this.cleverListView1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.cleverListView1_MouseUp);
            // 
            // columnFileName
            // 
            this.columnFileName.Text = "Dokument navn";
            this.columnFileName.Width = 171;
            // 
            // columnDocumentType
            // 
            this.columnDocumentType.Text = "Dokument type";
            this.columnDocumentType.Width = 106;
            // 
            // columnDescription
            // 
            this.columnDescription.Text = "Beskrivelse";
            this.columnDescription.Width = 93;
            // 
            // columnCreated
            // 
            this.columnCreated.Text = "Oprettet";
            this.columnCreated.Width = 100;
            // 
            // columnCreatedBy
            // 
            this.columnCreatedBy.Text = "Oprettet af";
            this.columnCreatedBy.Width = 80;
            // 
            // columnStatus
            // 
            this.columnStatus.Text = "Status";
            this.columnStatus.Width = 89;
            // 
            // columnStatusChanged
            // 
            this.columnStatusChanged.Text = "Status ændret";
            this.columnStatusChanged.Width = 98;
            // 
            // columnStatusChangedBy
            // 
            this.columnStatusChangedBy.Text = "Status ændret af";
            this.columnStatusChangedBy.Width = 107;
            // 
            // columnSentToNemSMS
            // 
            this.columnSentToNemSMS.Text = "Sendt til digital postkasse";
            this.columnSentToNemSMS.Width = 0;
            // 
            // buttonAttach
            // 
            this.buttonAttach.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonAttach.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonAttach.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAttach.Location = new System.Drawing.Point(650, 374);
            this.buttonAttach.Name = "buttonAttach";
            this.buttonAttach.Size = new System.Drawing.Size(96, 20);
            this.buttonAttach.TabIndex = 3;
            this.buttonAttach.Text = "&Tilføj";
            this.buttonAttach.UseVisualStyleBackColor = false;
            this.buttonAttach.Visible = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.Location = new System.Drawing.Point(752, 374);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(96, 20);
            this.buttonCancel.TabIndex = 4;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Visible = false;
            // 
            // CtrlDocumentStore
            // 
            this.AllowDrop = true;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonAttach);
            this.Controls.Add(this.checkBoxShowDeletedFiles);
            this.Controls.Add(this.cleverListView1);
            this.Name = "CtrlDocumentStore";
            this.Padding = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.Size = new System.Drawing.Size(856, 400);
            this.ResumeLayout(false);

        }

        #endregion

        #region Eventhandlers

        private void checkBoxShowDeletedFiles_Click(object sender, EventArgs e)
        {
            if (ShowDeletedFiles != null)
            {
                ShowDeletedFiles.Invoke(this, null);
            }
        }

        private void cleverListView1_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                // Shows the menu at the cursor, in coordinates relative to the list; its Popup
                // handler recomputes which items are enabled before it appears.
                contextMenuDocumentStore.Show(cleverListView1, new System.Drawing.Point(e.X, e.Y));
            }
        }

        /// <summary>
        /// Despite its name, this handler is wired to ItemActivate, so it fires when an item is
        /// activated rather than on every click.
        /// </summary>
        private void cleverListView1_Click(object sender, EventArgs e)
        {
            if (OpenDocumentStoreClick != null)
            {
                OpenDocumentStoreClick.Invoke(null, null);
            }
        }

        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            if (OpenDocumentStore != null)
            {
                OpenDocumentStore.Invoke(null, null);
            }
        }
        
        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            if (CreateDocumentStore != null)
            {
                CreateDocumentStore.Invoke(null, null);
            }
        }

        private void menuItemEdit_Click(object sender, EventArgs e)
        {
            if (EditDocumentStore != null)
            {
                EditDocumentStore.Invoke(this, null);
            }
        }

        private void menuItemApprove_Click(object sender, EventArgs e)
        {
            if (ApproveDocumentStore != null)
            {
                ApproveDocumentStore.Invoke(this, null);
            }
        }

        private void menuItemHide_Click(object sender, EventArgs e)
        {
            if (HideDocumentStore != null)
            {
                HideDocumentStore.Invoke(this, null);
            }
        }

        private void menuItemDelete_Click(object sender, EventArgs e)
        {
            if (DeleteDocumentStore != null)
            {
                DeleteDocumentStore.Invoke(this, null);
            }
        }

        private void menuItemRecover_Click(object sender, EventArgs e)
        {
            if (RecoverDocumentStore != null)
            {
                RecoverDocumentStore.Invoke(this, null);
            }
        }

        private void cleverListView1_DragDrop(object sender, DragEventArgs e)
        {
            if (DragDropCreateDocumentStore != null)
            {
                DragDropCreateDocumentStore.Invoke(sender, e);
            }
        }

        /// <summary>
        /// Explorer file drops and FileGroupDescriptor data are accepted as copies. Any other data
        /// leaves Effect at its default, so the list refuses the drop and DragDrop is never raised.
        /// </summary>
        private void cleverListView1_DragEnter(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent(DataFormats.FileDrop))
            {
                e.Effect = DragDropEffects.Copy;
            }
            else if (e.Data.GetDataPresent("FileGroupDescriptor"))
            {
                e.Effect = DragDropEffects.Copy;
            } 
        }

        private void cleverListView1_ItemDrag(object sender, ItemDragEventArgs e)
        {
            if (DragDropDocumentFromDocumentStore != null)
            {
                DragDropDocumentFromDocumentStore.Invoke(this, e);
            } 
        }

        private void menuItemReply_Click(object sender, EventArgs e)
        {
            MenuItem mi = sender as MenuItem;
            if (mi != null && ReplyToMessage != null)
            {
                // The Tag holds the MessagePickupId stored by the Popup handler; a null Tag
                // becomes an empty string.
                ReplyToMessage.Invoke(this, new ReplyToDKALIncomingEventArgs(Convert.ToString(mi.Tag)));
            }
        }

        private void menuItemViewDetails_Click(object sender, EventArgs e)
        {
            if (ShowDocumentStoreHistory != null)
            {
                ShowDocumentStoreHistory.Invoke(this, null);
            } 
        }

        private void contextMenuDocumentStore_Popup(object sender, System.EventArgs e)
        {
            bool selectionHasLocked = false;

            // Only Status[0] is checked, so every selected document must have at least one status
            // entry. A single document at status 3 disables the whole menu except Create.
            foreach (DocumentStoreObject documentStore in cleverListView1.SelectedObjects)
            {
                if (documentStore.Status[0].DocumentStoreStatusId == 3)
                {
                    selectionHasLocked = true;
                    break;
                }
            }

            if ((cleverListView1.SelectedItems.Count == 0) | selectionHasLocked)
            {
                menuItemOpen.Enabled = false;
                menuItemViewDetails.Enabled = false;
                menuItemCreate.Enabled = true;
                menuItemEdit.Enabled = false;
                menuItemApprove.Enabled = false;
                menuItemHide.Enabled = false;
                menuItemDelete.Enabled = false;
                menuItemRecover.Enabled = false;
                menuItemSendToNemSMS.Enabled = false;
                menuItemCreateMailboxDocument.Enabled = false;
                menuItemReply.Enabled = false;
                return;
            }
            // Cleared on every popup so that Reply is enabled only when the current single
            // selection has a linked pickup message.
            menuItemReply.Enabled = false;
            if (cleverListView1.SelectedItems.Count == 1)
            {
                DocumentStoreObject dsobject = cleverListView1.SelectedObjectOfType<DocumentStoreObject>();
                DKALMessagePickupDocumentStoreRelationObject dpRelationObject = null;
                if (dsobject != null)
                {
                    // The relation is looked up by the document id. If it is found, Reply follows
                    // EnableNemSMS, and the pickup id is kept for the click handler.
                    dpRelationObject = (DKALMessagePickupDocumentStoreRelationObject)DataManagerFactory.DKALMessagePickupDocumentStoreRelationManager.GetObjectByID(Convert.ToString(dsobject.DocumentId));
                    if (dpRelationObject != null)
                    {
                        menuItemReply.Enabled = EnableNemSMS;
                        menuItemReply.Tag = dpRelationObject.MessagePickupId;
                    }
                }
            }
            DocumentStoreObject[] selection = cleverListView1.SelectedObjectsOfType<DocumentStoreObject>();
            menuItemOpen.Enabled = true;
            menuItemViewDetails.Enabled = true;
            menuItemCreate.Enabled = true;
            menuItemEdit.Enabled = true;

            // Approve needs every selected document at status 0 and the user in the LORVAFENDentist
            // role. One item at any other status disables it for the whole selection.
            menuItemApprove.Enabled =
                selection.All(r => r.Status[0].DocumentStoreStatusId == 0)
                && TMCUser.Roles.Contains("LORVAFENDentist");

            // These use Any, so a mixed selection enables both actions. For example, with one
            // document at status 0 and one at status 2, Delete and Recover are both enabled, while
            // Approve from the rule above is disabled.
            menuItemHide.Enabled = selection.Any(r => r.Priviledged != 1);
            menuItemDelete.Enabled = selection.Any(r => r.Status[0].DocumentStoreStatusId != 2);
            menuItemRecover.Enabled = selection.Any(r => r.Status[0].DocumentStoreStatusId == 2);
            menuItemSendToNemSMS.Enabled = EnableNemSMS;
            menuItemCreateMailboxDocument.Enabled = EnableNemSMS;
        }
        #endregion
    }
}
