using System.Windows.Forms;
using System.ComponentModel;
using System;
using System.Drawing;


namespace PrireRel.ObdeRa.Phrases.UI {
    public class PhrasesAdminControl : System.Windows.Forms.UserControl, PrireRel.ObdeRa.Administration.UI.Generic.IGenericEditable, PrireRel.ObdeRa.Administration.UI.Generic.IGenericEditableWithFilters {
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        private static PrireRel.ObdeRa.LocalArea.DL.LocalAreaDataManager ladm = (PrireRel.ObdeRa.LocalArea.DL.LocalAreaDataManager)PrireRel.ObdeRa.Data.DataManagerFactory.localAreaDataManager;
        #region controls itemcode
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.Controls.GUIValidator guiValidator1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSortOrder;
        internal PrireRel.ObdeRa.Controls.Label LabelSort;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxText;
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.ContextMenu contextMenuMain;
        internal PrireRel.ObdeRa.Controls.Label labelText;
        #endregion

        #region class level variables
        private PrireRel.General.PhraseObject phraseObject;
        private bool hasChanges;
        #endregion

        #region constructor

        public PhrasesAdminControl() {
            this.InitializeComponent();
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.GuiWatcher1_ContentChanged);
        }
        #endregion

        #region event handlers
        private void GuiWatcher1_ContentChanged(object sender, System.EventArgs e) {
            this.HasChanges = true;
        }
        #endregion

        #region public properties
        public System.Collections.ArrayList ColumnNames {
            get {
                System.Collections.ArrayList columnNames = new System.Collections.ArrayList();
                columnNames.Add("Sortering");
                columnNames.Add("Tekst");
                return columnNames;
            }
        }
        public PrireRel.Controls.ListViewFormat ViewFormat {
            get {
                return new PhrasesAdminViewFormat();
            }
        }
        public UserControl editControl {
            get {
                return this;
            }
        }

        public PrireRel.Data.DataObject DataObject {
            get {
                if (!this.guiValidator1.IsValid(true)) {
                    return null;
                }
                this.phraseObject.ClinicId = null;
                this.phraseObject.DentistId = null;
                this.phraseObject.PhraseText = this.textBoxText.Text;
                this.phraseObject.SortOrder = int.Parse(this.textBoxSortOrder.Text);
                this.phraseObject.LastModifiedBy = PrireRel.Framework.Statics.CurrentUser.UserId;
                this.phraseObject.LastModifiedDate = System.DateTime.Now;

                return this.phraseObject;
            }
            set {
                this.guiValidator1.ClearErrors();

                if (value == null) { // ny
                    this.phraseObject = new PrireRel.General.PhraseObject();
                    PrireRel.Data.DataFilterList lists = new PrireRel.Data.DataFilterList();
                    lists.Add(new PrireRel.Data.Filters.SingleFieldFilter("clinicId", null));
                    lists.Add(new PrireRel.Data.Filters.SingleFieldFilter("dentistId", null));
                    PrireRel.General.PhraseCategoryObject category = (PrireRel.General.PhraseCategoryObject)PrireRel.ObdeRa.Data.DataManagerFactory.PhraseCategoryDataManager.GetDataList(lists).First;
                    if (category == null) {
                        category = new PrireRel.General.PhraseCategoryObject();
                        category.PhraseCategoryText = "common";
                        category.ClinicId = null;
                        category.DentistId = null;
                        category = (PrireRel.General.PhraseCategoryObject)PrireRel.ObdeRa.Data.DataManagerFactory.PhraseCategoryDataManager.Create(category);
                    }
                    this.phraseObject.PhraseCategoryId = category.PhraseCategoryId;
                    this.textBoxText.Text = "";
                    this.textBoxSortOrder.Text = "0";
                }
                else {
                    this.phraseObject = (PrireRel.General.PhraseObject)value;
                    this.textBoxText.Text = this.phraseObject.PhraseText;
                    this.textBoxSortOrder.Text = this.phraseObject.SortOrder.ToString();
                    this.HasChanges = false;
                }
            }

        }

        public PrireRel.Data.DataManager DataManager {
            get {
                return PrireRel.ObdeRa.Data.DataManagerFactory.PhraseDataManager;
            }
        }
        public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher {
            get {
                return this.guiWatcher1;
            }
        }

        public event System.EventHandler ChangesHasBeenMade;
        #endregion

        #region protected methods and properties
        protected bool HasChanges {
            get {
                return this.hasChanges;
            }
            set {
                this.hasChanges = value;
                if (value) {
                    this.OnChangesHasBeenMade(System.EventArgs.Empty);
                }
            }
        }
        private void OnChangesHasBeenMade(System.EventArgs e) {
            if (this.ChangesHasBeenMade != null) {
                this.ChangesHasBeenMade(this, e);
            }
        }
        public PrireRel.Data.DataList DataList {
            set {
            }
        }

        protected override void Dispose(bool disposing) {
            if (disposing && this.components != null) {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region IGenericEditableWithFilters Members

        public PrireRel.Data.DataFilterList DataFilterList {
            get {
                PrireRel.Data.DataFilterList lists = new PrireRel.Data.DataFilterList();
                lists.Add(new PrireRel.Data.Filters.SingleFieldFilter("clinicId", null));
                lists.Add(new PrireRel.Data.Filters.SingleFieldFilter("dentistId", null));
                return lists;
            }
        }

        #endregion

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.textBoxText = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxSortOrder = new PrireRel.ObdeRa.Controls.TextBox();
            this.contextMenuMain = new System.Windows.Forms.ContextMenu();
            this.LabelSort = new PrireRel.ObdeRa.Controls.Label();
            this.labelText = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.SuspendLayout();
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // textBoxText
            // 
            this.textBoxText.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxText.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxText.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.guiValidator1.SetIsBlankAllowed(this.textBoxText, false);
            this.textBoxText.Location = new System.Drawing.Point(84, 3);
            this.textBoxText.MaxLength = 7040;
            this.textBoxText.Multiline = true;
            this.textBoxText.Name = "textBoxText";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxText, true);
            this.textBoxText.Size = new System.Drawing.Size(421, 255);
            this.textBoxText.TabIndex = 10;
            // 
            // textBoxSortOrder
            // 
            this.textBoxSortOrder.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left))));
            this.textBoxSortOrder.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxSortOrder.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidator1.SetIsBlankAllowed(this.textBoxSortOrder, false);
            this.guiValidator1.SetIsNumber(this.textBoxSortOrder, true);
            this.textBoxSortOrder.Location = new System.Drawing.Point(84, 271);
            this.textBoxSortOrder.Name = "textBoxSortOrder";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSortOrder, true);
            this.textBoxSortOrder.Size = new System.Drawing.Size(48, 20);
            this.textBoxSortOrder.TabIndex = 50;
            this.textBoxSortOrder.Text = "3";
            // 
            // LabelSort
            // 
            this.LabelSort.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left))));
            this.LabelSort.BackColor = System.Drawing.Color.Transparent;
            this.LabelSort.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelSort.ForeColor = System.Drawing.Color.FromArgb(((byte)(85)), ((byte)(85)), ((byte)(85)));
            this.LabelSort.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSort.Location = new System.Drawing.Point(9, 273);
            this.LabelSort.Name = "LabelSort";
            this.LabelSort.Size = new System.Drawing.Size(132, 22);
            this.LabelSort.TabIndex = 35;
            this.LabelSort.Text = "Sortering";
            // 
            // labelText
            // 
            this.labelText.BackColor = System.Drawing.Color.Transparent;
            this.labelText.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelText.ForeColor = System.Drawing.Color.FromArgb(((byte)(85)), ((byte)(85)), ((byte)(85)));
            this.labelText.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelText.Location = new System.Drawing.Point(9, 4);
            this.labelText.Name = "labelText";
            this.labelText.Size = new System.Drawing.Size(69, 32);
            this.labelText.TabIndex = 51;
            this.labelText.Text = "Tekst";
            // 
            // PhrasesAdminControl
            // 
            this.Controls.Add(this.textBoxText);
            this.Controls.Add(this.textBoxSortOrder);
            this.Controls.Add(this.LabelSort);
            this.Controls.Add(this.labelText);
            this.Name = "PhrasesAdminControl";
            this.Size = new System.Drawing.Size(520, 304);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
