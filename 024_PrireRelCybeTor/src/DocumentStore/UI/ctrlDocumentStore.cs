using System;
using System.Collections;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.Framework;
using PrireRel.CybeTor.Framework;

using PrireRel.CybeTor.Data;
using Statics = PrireRel.Framework.Statics;

//NCPILLS-205, 207: DKAL Messages (reply etc.)
namespace PrireRel.CybeTor.DocumentStore.UI
{
    /// <summary>
    /// The user interface control class for M110, AKA document store - docs/create/view.
    /// Control is used for document store listing.
    /// </summary>
    public class ctrlDocumentStore : System.Windows.Forms.UserControl
    {
        internal PrireRel.Controls.ListView cleverListView1;
        private ColumnHeader columnFileName;
        private ColumnHeader columnCreated;
        private ColumnHeader columnCreatedBy;
        private ColumnHeader columnStatus;
        private ColumnHeader columnDocumentType;
        private ColumnHeader columnStatusChanged;
        private ColumnHeader columnStatusChangedBy;
        private ColumnHeader columnDescription;
        internal PrireRel.Controls.CheckBox checkBoxShowDeletedFiles;
        private MenuItem menuItem4;
        private MenuItem menuItem7;
        private MenuItem menuItemOpen;
        private MenuItem menuItemCreate;
        private MenuItem menuItemEdit;
        private MenuItem menuItemHide;
        private MenuItem menuItemDelete;
        private MenuItem menuItemRecover;
        internal MenuItem menuItemSendToNemSMS;
        internal MenuItem menuItemCreateMailboxDocument;
        internal ContextMenu contextMenuDocumentStore;
        private System.ComponentModel.Container components;
        private MenuItem menuItemViewDetails;
        private MenuItem menuItem1;
        private MenuItem menuItemApprove;
        internal MenuItem menuItemReply;
        private ColumnHeader columnSentToNemSMS;


        /// <summary>
        /// Gets called when opening the selecitd documents.
        /// </summary>
        public event EventHandler OpenDocumentStore;

        /// <summary>
        /// Gets called when creating new documents.
        /// </summary>
        public event EventHandler CreateDocumentStore;

        /// <summary>
        /// Gets called when a file drag event is raised.
        /// </summary>
        public event DragEventHandler DragDropCreateDocumentStore;

        /// <summary>
        /// Gets called when a document drag event is raised.
        /// </summary>
        public event ItemDragEventHandler DragDropDocumentFromDocumentStore;

        /// <summary>
        /// Gets called when approving the selected documents.
        /// </summary>
        public event EventHandler ApproveDocumentStore;

        /// <summary>
        /// Gets called when open the selected documents as a regular document.
        /// </summary>
        public event EventHandler OpenDocumentStoreClick;

        /// <summary>
        /// Gets called when hiding the selected documents.
        /// </summary>
        public event EventHandler HideDocumentStore;

        /// <summary>
        /// Gets called when editing the selecetd documigaents (parameters).
        /// </summary>
        public event EventHandler EditDocumentStore;

        /// <summary>
        /// Gets called when deleting the selected documents.
        /// </summary>
        public event EventHandler DeleteDocumentStore;

        /// <summary>
        /// Gets called when recovering the selected documents.
        /// </summary>
        public event EventHandler RecoverDocumentStore;

        /// <summary>
        /// Gets called when the show deleted files is selected.
        /// </summary>
        public event EventHandler ShowDeletedFiles;

        /// <summary>
        /// Gets called when the entries for document store history is requested.
        /// </summary>
        public event EventHandler ShowDocumentStoreHistory;

        /// <summary>
        /// Gets called when (with the matching message) the user selects reply.
        /// </summary>
        public event EventHandler<ReplyToDKALIncomingEventArgs> ReplyToMessage;


        /// <summary>
        /// Constructor for M110 DocumentStore
        /// </summary>
        public ctrlDocumentStore()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) components.Dispose();
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDocumentStore));
            this.cleverListView1 = new PrireRel.Controls.ListView();
            this.columnFileName = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentType = new System.Windows.Forms.ColumnHeader();
            this.columnDescription = new System.Windows.Forms.ColumnHeader();
            this.columnCreated = new System.Windows.Forms.ColumnHeader();
            this.columnCreatedBy = new System.Windows.Forms.ColumnHeader();
            this.columnStatus = new System.Windows.Forms.ColumnHeader();
            this.columnStatusChanged = new System.Windows.Forms.ColumnHeader();
            this.columnStatusChangedBy = new System.Windows.Forms.ColumnHeader();
            this.columnSentToNemSMS = new System.Windows.Forms.ColumnHeader();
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
            this.menuItemSendToNemSMS = new System.Windows.Forms.MenuItem();
            this.menuItemReply = new System.Windows.Forms.MenuItem();
            this.menuItemCreateMailboxDocument = new System.Windows.Forms.MenuItem();
            this.checkBoxShowDeletedFiles = new PrireRel.Controls.CheckBox();
            this.SuspendLayout();
            // 
            // cleverListView1
            // 
            this.cleverListView1.AllowColumnReorder = true;
            this.cleverListView1.AllowColumnSort = true;
            this.cleverListView1.AllowColumnToggling = false;
            this.cleverListView1.AllowDrop = true;
            this.cleverListView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.cleverListView1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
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
            this.cleverListView1.Font = new System.Drawing.Font("Verdana", 8F);
            this.cleverListView1.FullRowSelect = true;
            this.cleverListView1.GridLines = true;
            this.cleverListView1.ListViewFormat = null;
            this.cleverListView1.Location = new System.Drawing.Point(4, 0);
            this.cleverListView1.Name = "cleverListView1";
            this.cleverListView1.SelectedDataObject = null;
            this.cleverListView1.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.SelectedDataObjects")));
            this.cleverListView1.Size = new System.Drawing.Size(898, 75);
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
            this.columnDescription.Width = 110;
            // 
            // columnCreated
            // 
            this.columnCreated.Text = "Oprettet";
            this.columnCreated.Width = 100;
            // 
            // columnCreatedBy
            // 
            this.columnCreatedBy.Text = "Oprettet af";
            this.columnCreatedBy.Width = 89;
            // 
            // columnStatus
            // 
            this.columnStatus.Text = "Status";
            this.columnStatus.Width = 82;
            // 
            // columnStatusChanged
            // 
            this.columnStatusChanged.Text = "Status ændret";
            this.columnStatusChanged.Width = 106;
            // 
            // columnStatusChangedBy
            // 
            this.columnStatusChangedBy.Text = "Status ændret af";
            this.columnStatusChangedBy.Width = 130;
            // 
            // columnSentToNemSMS
            // 
            this.columnSentToNemSMS.Text = "Sendt til digital postkasse";
            this.columnSentToNemSMS.Width = 0;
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
            this.menuItemSendToNemSMS,
            this.menuItemReply,
            this.menuItemCreateMailboxDocument});
            this.contextMenuDocumentStore.Popup += new System.EventHandler(this.contextMenuDocumentStore_Popup);
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "Åben";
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
            this.menuItemApprove.Visible = false;
            this.menuItemApprove.Click += new System.EventHandler(this.menuItemApprove_Click);
            // 
            // menuItemHide
            // 
            this.menuItemHide.Index = 7;
            this.menuItemHide.Text = "Beskyt";
            this.menuItemHide.Visible = false;
            this.menuItemHide.Click += new System.EventHandler(this.menuItemHide_Click);
            // 
            // menuItem7
            // 
            this.menuItem7.Index = 8;
            this.menuItem7.Text = "-";
            this.menuItem7.Visible = false;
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
            this.menuItemRecover.Text = "Gendan";
            this.menuItemRecover.Click += new System.EventHandler(this.menuItemRecover_Click);
            // 
            // menuItemSendToNemSMS
            // 
            this.menuItemSendToNemSMS.Index = 11;
            this.menuItemSendToNemSMS.Text = "Send til digital postkasse";
            // 
            // menuItemReply
            // 
            this.menuItemReply.Enabled = false;
            this.menuItemReply.Index = 12;
            this.menuItemReply.Text = "Besvar";
            this.menuItemReply.Click += new System.EventHandler(this.menuItemReply_Click);
            // 
            // menuItemCreateMailboxDocument
            // 
            this.menuItemCreateMailboxDocument.Index = 13;
            this.menuItemCreateMailboxDocument.Text = "Opret nyt postkassedokument";
            // 
            // checkBoxShowDeletedFiles
            // 
            this.checkBoxShowDeletedFiles.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowDeletedFiles.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowDeletedFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowDeletedFiles.Font = new System.Drawing.Font("Verdana", 8F);
            this.checkBoxShowDeletedFiles.Location = new System.Drawing.Point(737, 80);
            this.checkBoxShowDeletedFiles.Name = "checkBoxShowDeletedFiles";
            this.checkBoxShowDeletedFiles.Size = new System.Drawing.Size(165, 24);
            this.checkBoxShowDeletedFiles.TabIndex = 2;
            this.checkBoxShowDeletedFiles.Text = "Vis slettede dokumenter";
            this.checkBoxShowDeletedFiles.UseVisualStyleBackColor = false;
            this.checkBoxShowDeletedFiles.Click += new System.EventHandler(this.checkBoxShowDeletedFiles_Click);
            // 
            // ctrlDocumentStore
            // 
            this.AllowDrop = true;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.checkBoxShowDeletedFiles);
            this.Controls.Add(this.cleverListView1);
            this.Name = "ctrlDocumentStore";
            this.Padding = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.Size = new System.Drawing.Size(905, 107);
            this.ResumeLayout(false);

        }

        #endregion

        /// <summary>
        /// Event handler for click event (activate - checkmark).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void checkBoxShowDeletedFiles_Click(object sender, System.EventArgs e)
        {
            if (ShowDeletedFiles != null)
            {
                // Subscribers receive null event arguments, so they must not read anything from
                // them.
                ShowDeletedFiles(this, null);
            }
        }

        #region Event handling
        /// <summary>
        /// Event handler for click event (mouse up).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void cleverListView1_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                // The context menu is shown by hand on right mouse-up and placed at the click
                // point relative to the list view.
                contextMenuDocumentStore.Show(cleverListView1, new Point(e.X, e.Y));
            }
        }


        /// <summary>
        /// Event handler for click event (item or main).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void cleverListView1_Click(object sender, EventArgs e)
        {
            if (OpenDocumentStoreClick != null)
            {
                // Activating an item raises OpenDocumentStoreClick with both sender and arguments
                // null; handlers must get the selection from the list themselves.
                OpenDocumentStoreClick(null, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemOpen' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemOpen_Click(object sender, System.EventArgs e)
        {
            if (OpenDocumentStore != null)
            {
                OpenDocumentStore(null, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemCreate' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemCreate_Click(object sender, System.EventArgs e)
        {
            if (CreateDocumentStore != null)
            {
                CreateDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemEdit' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemEdit_Click(object sender, System.EventArgs e)
        {
            if (EditDocumentStore != null)
            {
                EditDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemApprove' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemApprove_Click(object sender, System.EventArgs e)
        {
            if (ApproveDocumentStore != null)
            {
                ApproveDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemHide' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemHide_Click(object sender, System.EventArgs e)
        {
            if (HideDocumentStore != null)
            {
                HideDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemDelete' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemDelete_Click(object sender, System.EventArgs e)
        {
            if (DeleteDocumentStore != null)
            {
                DeleteDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemRecover' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemRecover_Click(object sender, EventArgs e)
        {
            if (RecoverDocumentStore != null)
            {
                RecoverDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemReply' (context menu).
        /// </summary>
        /// <param name="sender">
        /// The sending control (also holding the tag [ID] information for replying to a DKAL Message.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemReply_Click(object sender, EventArgs e)
        {
            // The pickup id is read from the menu item's Tag, which the popup handler sets only
            // when the selected document has a mailbox message relation.
            MenuItem mi = sender as MenuItem;

            if (mi != null)
            {
                if (ReplyToMessage != null)
                {
                    // Convert.ToString turns a null Tag into an empty string rather than throwing.
                    ReplyToMessage(this, new ReplyToDKALIncomingEventArgs(Convert.ToString(mi.Tag)));
                }
            }
        }

        /// <summary>
        /// Event handler for click event 'menuItemViewDetails' (context menu). Here we get enties/progress history.
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void menuItemViewDetails_Click(object sender, System.EventArgs e)
        {
            if (ShowDocumentStoreHistory != null)
            {
                ShowDocumentStoreHistory(this, null);
            }
        }

        /// <summary>
        /// Event handler for click event 'contextMenuDocumentStore' (context menu). Here we set up the options/filter the entries/choices.
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The argument for control (generic event handler).
        /// </param>
        private void contextMenuDocumentStore_Popup(object sender, System.EventArgs e)
        {
            // Reply is disabled at the start of every popup so a Tag left over from an earlier
            // selection cannot enable it.
            menuItemCreateMailboxDocument.Enabled = true;
            menuItemReply.Enabled = false;

            // With nothing selected only the actions that need no document stay available.
            if (cleverListView1.SelectedItems.Count == 0)
            {
                menuItemOpen.Enabled = false;
                menuItemCreate.Enabled = true;
                menuItemEdit.Enabled = false;
                menuItemApprove.Enabled = false;
                menuItemHide.Enabled = false;
                menuItemDelete.Enabled = false;
                menuItemRecover.Enabled = false;
                menuItemSendToNemSMS.Enabled = false;
                menuItemCreateMailboxDocument.Enabled = true;
                menuItemReply.Enabled = false;
            }
            else if (((DocumentStoreObject)cleverListView1.SelectedDataObjects[0]).Status[0].DocumentStoreStatusId == 3)
            {
                menuItemOpen.Enabled = false;
                menuItemCreate.Enabled = true;
                menuItemEdit.Enabled = false;
                menuItemApprove.Enabled = false;
                menuItemHide.Enabled = false;
                menuItemDelete.Enabled = false;
                menuItemRecover.Enabled = false;
                menuItemSendToNemSMS.Enabled = false;
                menuItemCreateMailboxDocument.Enabled = true;
                menuItemReply.Enabled = false;
            }
            else if (cleverListView1.SelectedItems.Count == 1)
            {
                DocumentStoreObject dso = (DocumentStoreObject)cleverListView1.SelectedDataObjects[0];
                DocumentStoreStatusObject statusObject = dso.Status[0];

                DKALMessagePickupDocumentStoreRelationObject dkaldsr = null;

                if (dso != null)
                {
                    // The relation is looked up by the document id as a string; a null result
                    // means the document is not tied to an incoming message.
                    dkaldsr = (DKALMessagePickupDocumentStoreRelationObject)DataManagerFactory.DKALMessagePickupDocumentStoreRelationDataManager.GetObjectByID(Convert.ToString(dso.DocumentId));
                }

                if (dkaldsr != null)
                {
                    menuItemReply.Enabled = true;
                    menuItemReply.Tag = dkaldsr.MessagePickupId;
                }

                menuItemOpen.Enabled = true;
                menuItemCreate.Enabled = true;
                menuItemEdit.Enabled = true;
                menuItemSendToNemSMS.Enabled = true;
                // Approval is offered only while the document has status 0 and the current user
                // holds the "LORVAFENDentist" role.
                if (statusObject.DocumentStoreStatusId == 0) //"Oprettet"
                {
                    if (Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                        menuItemApprove.Enabled = true;
                    else
                        menuItemApprove.Enabled = false;
                }
                else
                    menuItemApprove.Enabled = false;
                // A document whose Priviledged value is 1 cannot be protected again, so the Beskyt
                // item is disabled for it.
                if (dso.Priviledged == 1)
                    menuItemHide.Enabled = false;
                else
                    menuItemHide.Enabled = true;
                // Status 2 swaps Delete for Recover, so exactly one of the two is enabled for a
                // single selection.
                if (statusObject.DocumentStoreStatusId == 2) //"Slettet"
                {
                    menuItemDelete.Enabled = false;
                    menuItemRecover.Enabled = true;
                }
                else
                {
                    menuItemDelete.Enabled = true;
                    menuItemRecover.Enabled = false;
                }
            }
            else
            {
                // For several selected documents Delete and Recover are both off, and Approve
                // depends only on the role, not on each document's status.
                menuItemOpen.Enabled = true;
                menuItemCreate.Enabled = true;
                menuItemEdit.Enabled = true;
                menuItemSendToNemSMS.Enabled = true;
                if (Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                    menuItemApprove.Enabled = true;
                else
                    menuItemApprove.Enabled = false;
                menuItemHide.Enabled = true;
                menuItemDelete.Enabled = false;
                menuItemRecover.Enabled = false;
                // If any selected document has status 3, the whole multi-selection is locked down
                // as for a single status-3 document; the loop stops at the first match.
                foreach (DocumentStoreObject dso in cleverListView1.SelectedDataObjects)
                {
                    if (dso.Status[0].DocumentStoreStatusId == 3)
                    {
                        menuItemOpen.Enabled = false;
                        menuItemCreate.Enabled = true;
                        menuItemEdit.Enabled = false;
                        menuItemApprove.Enabled = false;
                        menuItemHide.Enabled = false;
                        menuItemDelete.Enabled = false;
                        menuItemRecover.Enabled = false;
                        menuItemCreateMailboxDocument.Enabled = true;
                        menuItemReply.Enabled = false;
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Event handler for drag/drop event 'DragDrop' (drag drop).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The DragEventArgs - from window explorer?
        /// </param>
        private void cleverListView1_DragDrop(object sender, System.Windows.Forms.DragEventArgs e)
        {
            // The original sender is forwarded, not this control, so subscribers see the list view
            // as the source.
            if (DragDropCreateDocumentStore != null)
                DragDropCreateDocumentStore(sender, e);
        }

        /// <summary>
        /// Event handler for drag/drop event 'DragEnter' (drag drop).
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The DragEventArgs.
        /// </param>
        private void cleverListView1_DragEnter(object sender, System.Windows.Forms.DragEventArgs e)
        {
            // Both files dropped from the file system and "FileGroupDescriptor" data are accepted
            // as copies; any other data leaves the effect unchanged and the drop is refused.
            if (e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop))
            {
                e.Effect = System.Windows.Forms.DragDropEffects.Copy;
            }
            else
            {
                if (e.Data.GetDataPresent("FileGroupDescriptor"))
                {
                    e.Effect = System.Windows.Forms.DragDropEffects.Copy;
                }
            }
        }

        /// <summary>
        /// Event handler for drag/drop event 'ItemDrag'.
        /// </summary>
        /// <param name="sender">
        /// The sending control.
        /// </param>
        /// <param name="e">
        /// The ItemDragEventArgs.
        /// </param>
        private void cleverListView1_ItemDrag(object sender, System.Windows.Forms.ItemDragEventArgs e)
        {
            // Dragging an item out of the list is passed on unchanged to the subscriber, which
            // decides what data the drag carries.
            if (DragDropDocumentFromDocumentStore != null)
                DragDropDocumentFromDocumentStore(this, e);
        }
        #endregion
    }
}
