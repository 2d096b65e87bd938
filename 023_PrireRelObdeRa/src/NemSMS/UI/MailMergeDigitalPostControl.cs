/*
 * A user control in two group boxes: the upper one picks a template and optionally takes a subject
 * and text for digital post, and the lower one lists recipients with check boxes and the options
 * to filter errors or select all. Its only logic ties whether the subject and text boxes are
 * enabled to the send-to-digital-post check box, and both boxes start disabled. Most controls are
 * internal fields, so other code in the assembly can fill the list and handle the buttons. The
 * Cancel buttons carry DialogResult.Cancel, which takes effect once the control is hosted in a
 * form.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.NemSMS.UI
{
    public class MailMergeDigitalPostControl : System.Windows.Forms.UserControl
    {
        private System.ComponentModel.IContainer components = null;
        private PrireRel.ObdeRa.Controls.Label labelMessageContent;
        private PrireRel.ObdeRa.Controls.Label label1;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxTemplate;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxMessageContent;
        internal PrireRel.ObdeRa.Controls.Button buttonProcessMerge;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        private PrireRel.ObdeRa.Controls.Label labelSubject;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSubject;
        public System.Windows.Forms.ColumnHeader cpr;
        public System.Windows.Forms.ColumnHeader name;
        public System.Windows.Forms.ColumnHeader savedInDocumentStore;
        /// <summary>
        /// The columns run CPR, name, saved in the document store, sent to digital post, and the
        /// list sorts ascending on column 0.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView listView1;
        private System.Windows.Forms.ColumnHeader sentToDKAL;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSendToDKAL;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterErrors;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSelectAll;
        /// <summary>
        /// Starts disabled, and nothing in this control enables it.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Button buttonMergeManually;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel2;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxDigitalPost;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxMailMerge;

        public MailMergeDigitalPostControl()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        /// <summary>
        /// Wired to CheckedChanged in InitializeComponent, so setting Checked from code also runs
        /// it. Checking the box makes subject and text editable, and unchecking it locks both
        /// again.
        /// </summary>
        private void checkBoxSendToDKAL_CheckedChanged(object sender, System.EventArgs e)
        {
            textBoxSubject.Enabled = checkBoxSendToDKAL.Checked;
            textBoxMessageContent.Enabled = checkBoxSendToDKAL.Checked;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // The base call disposes the group boxes and the controls they hold.
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PrireRel.ObdeRa.NemSMS.UI.MailMergeDigitalPostControl));
            this.groupBoxMailMerge = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listView1 = new PrireRel.ObdeRa.Controls.ListView();
            this.cpr = new System.Windows.Forms.ColumnHeader();
            this.name = new System.Windows.Forms.ColumnHeader();
            this.savedInDocumentStore = new System.Windows.Forms.ColumnHeader();
            this.sentToDKAL = new System.Windows.Forms.ColumnHeader();
            this.buttonCancel2 = new PrireRel.ObdeRa.Controls.Button();
            this.checkBoxFilterErrors = new PrireRel.ObdeRa.Controls.CheckBox();
            this.buttonMergeManually = new PrireRel.ObdeRa.Controls.Button();
            this.checkBoxSelectAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.groupBoxDigitalPost = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSubject = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelSubject = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxMessageContent = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxTemplate = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.checkBoxSendToDKAL = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelMessageContent = new PrireRel.ObdeRa.Controls.Label();
            this.buttonProcessMerge = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxMailMerge.SuspendLayout();
            this.groupBoxDigitalPost.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBoxMailMerge
            // 
            this.groupBoxMailMerge.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxMailMerge.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.groupBoxMailMerge.Controls.Add(this.listView1);
            this.groupBoxMailMerge.Controls.Add(this.buttonCancel2);
            this.groupBoxMailMerge.Controls.Add(this.checkBoxFilterErrors);
            this.groupBoxMailMerge.Controls.Add(this.buttonMergeManually);
            this.groupBoxMailMerge.Controls.Add(this.checkBoxSelectAll);
            this.groupBoxMailMerge.Location = new System.Drawing.Point(6, 265);
            this.groupBoxMailMerge.Name = "groupBoxMailMerge";
            this.groupBoxMailMerge.Size = new System.Drawing.Size(561, 274);
            this.groupBoxMailMerge.TabIndex = 1;
            this.groupBoxMailMerge.TabStop = false;
            this.groupBoxMailMerge.Text = "Status for modtagere";
            // 
            // listView1
            // 
            this.listView1.AllowColumnSort = true;
            this.listView1.AllowColumnToggling = true;
            this.listView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listView1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.listView1.CheckBoxes = true;
            this.listView1.CheckChangeOnDoubleClick = true;
            this.listView1.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listView1.CheckedDataObjects")));
            this.listView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cpr,
            this.name,
            this.savedInDocumentStore,
            this.sentToDKAL});
            this.listView1.ConfigName = "";
            this.listView1.DataList = null;
            this.listView1.DefaultSortedColumnIndex = 0;
            this.listView1.EnableSearch = false;
            this.listView1.FitToPage = false;
            this.listView1.Font = new System.Drawing.Font("Verdana", 7F);
            this.listView1.ForeColor = System.Drawing.Color.Black;
            this.listView1.FullRowSelect = true;
            this.listView1.GridLines = true;
            this.listView1.HideSelection = false;
            this.listView1.ListViewFormat = null;
            this.listView1.Location = new System.Drawing.Point(6, 41);
            this.listView1.Name = "listView1";
            this.listView1.SelectedDataObject = null;
            this.listView1.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listView1.SelectedDataObjects")));
            this.listView1.Size = new System.Drawing.Size(548, 198);
            this.listView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listView1.StatusMessageHandler = null;
            this.listView1.TabIndex = 1;
            this.listView1.Title = "";
            this.listView1.UseColoredList = false;
            this.listView1.UseCompatibleStateImageBehavior = false;
            this.listView1.View = System.Windows.Forms.View.Details;
            // 
            // cpr
            // 
            this.cpr.Text = "CPR";
            this.cpr.Width = 90;
            // 
            // name
            // 
            this.name.Text = "Navn";
            this.name.Width = 200;
            // 
            // savedInDocumentStore
            // 
            this.savedInDocumentStore.Text = "Gemt i dokumentskab";
            this.savedInDocumentStore.Width = 120;
            // 
            // sentToDKAL
            // 
            this.sentToDKAL.Text = "Afsendt til Digital Post";
            this.sentToDKAL.Width = 120;
            // 
            // buttonCancel2
            // 
            this.buttonCancel2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel2.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel2.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel2.Location = new System.Drawing.Point(463, 245);
            this.buttonCancel2.Name = "buttonCancel2";
            this.buttonCancel2.Size = new System.Drawing.Size(91, 20);
            this.buttonCancel2.TabIndex = 4;
            this.buttonCancel2.Text = "&Annuller";
            this.buttonCancel2.UseVisualStyleBackColor = false;
            // 
            // checkBoxFilterErrors
            // 
            this.checkBoxFilterErrors.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxFilterErrors.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFilterErrors.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFilterErrors.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFilterErrors.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxFilterErrors.Location = new System.Drawing.Point(383, 21);
            this.checkBoxFilterErrors.Name = "checkBoxFilterErrors";
            this.checkBoxFilterErrors.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.checkBoxFilterErrors.Size = new System.Drawing.Size(177, 19);
            this.checkBoxFilterErrors.TabIndex = 0;
            this.checkBoxFilterErrors.Text = "&Vis kun modtagere med fejl";
            this.checkBoxFilterErrors.UseVisualStyleBackColor = false;
            this.checkBoxFilterErrors.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // buttonMergeManually
            // 
            this.buttonMergeManually.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonMergeManually.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonMergeManually.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonMergeManually.Enabled = false;
            this.buttonMergeManually.Location = new System.Drawing.Point(336, 245);
            this.buttonMergeManually.Name = "buttonMergeManually";
            this.buttonMergeManually.Size = new System.Drawing.Size(121, 20);
            this.buttonMergeManually.TabIndex = 3;
            this.buttonMergeManually.Text = "&Brevflet til printer";
            this.buttonMergeManually.UseVisualStyleBackColor = false;
            // 
            // checkBoxSelectAll
            // 
            this.checkBoxSelectAll.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.checkBoxSelectAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSelectAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSelectAll.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxSelectAll.Location = new System.Drawing.Point(6, 245);
            this.checkBoxSelectAll.Name = "checkBoxSelectAll";
            this.checkBoxSelectAll.Size = new System.Drawing.Size(80, 20);
            this.checkBoxSelectAll.TabIndex = 2;
            this.checkBoxSelectAll.Text = "Vælg &alle";
            this.checkBoxSelectAll.UseVisualStyleBackColor = false;
            this.checkBoxSelectAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // groupBoxDigitalPost
            // 
            this.groupBoxDigitalPost.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxDigitalPost.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.groupBoxDigitalPost.Controls.Add(this.label1);
            this.groupBoxDigitalPost.Controls.Add(this.textBoxSubject);
            this.groupBoxDigitalPost.Controls.Add(this.labelSubject);
            this.groupBoxDigitalPost.Controls.Add(this.textBoxMessageContent);
            this.groupBoxDigitalPost.Controls.Add(this.comboBoxTemplate);
            this.groupBoxDigitalPost.Controls.Add(this.buttonCancel);
            this.groupBoxDigitalPost.Controls.Add(this.checkBoxSendToDKAL);
            this.groupBoxDigitalPost.Controls.Add(this.labelMessageContent);
            this.groupBoxDigitalPost.Controls.Add(this.buttonProcessMerge);
            this.groupBoxDigitalPost.Location = new System.Drawing.Point(6, 3);
            this.groupBoxDigitalPost.Name = "groupBoxDigitalPost";
            this.groupBoxDigitalPost.Size = new System.Drawing.Size(561, 280);
            this.groupBoxDigitalPost.TabIndex = 0;
            this.groupBoxDigitalPost.TabStop = false;
            this.groupBoxDigitalPost.Text = "Brevflet til Digital Post";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label1.Location = new System.Drawing.Point(7, 30);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(57, 12);
            this.label1.TabIndex = 0;
            this.label1.Text = "Skabelon";
            // 
            // textBoxSubject
            // 
            this.textBoxSubject.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxSubject.Enabled = false;
            this.textBoxSubject.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSubject.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxSubject.Location = new System.Drawing.Point(73, 82);
            this.textBoxSubject.Name = "textBoxSubject";
            this.textBoxSubject.Size = new System.Drawing.Size(481, 20);
            this.textBoxSubject.TabIndex = 4;
            // 
            // labelSubject
            // 
            this.labelSubject.AutoSize = true;
            this.labelSubject.BackColor = System.Drawing.Color.Transparent;
            this.labelSubject.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSubject.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSubject.Location = new System.Drawing.Point(7, 85);
            this.labelSubject.Name = "labelSubject";
            this.labelSubject.Size = new System.Drawing.Size(36, 12);
            this.labelSubject.TabIndex = 3;
            this.labelSubject.Text = "Emne";
            // 
            // textBoxMessageContent
            // 
            this.textBoxMessageContent.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxMessageContent.Enabled = false;
            this.textBoxMessageContent.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxMessageContent.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxMessageContent.Location = new System.Drawing.Point(73, 109);
            this.textBoxMessageContent.Multiline = true;
            this.textBoxMessageContent.Name = "textBoxMessageContent";
            this.textBoxMessageContent.Size = new System.Drawing.Size(481, 136);
            this.textBoxMessageContent.TabIndex = 6;
            // 
            // comboBoxTemplate
            // 
            this.comboBoxTemplate.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxTemplate.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxTemplate.FormattingEnabled = true;
            this.comboBoxTemplate.Location = new System.Drawing.Point(73, 27);
            this.comboBoxTemplate.MaxDropDownItems = 25;
            this.comboBoxTemplate.Name = "comboBoxTemplate";
            this.comboBoxTemplate.Size = new System.Drawing.Size(481, 19);
            this.comboBoxTemplate.TabIndex = 1;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(463, 251);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(91, 20);
            this.buttonCancel.TabIndex = 8;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // checkBoxSendToDKAL
            // 
            this.checkBoxSendToDKAL.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSendToDKAL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxSendToDKAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSendToDKAL.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSendToDKAL.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxSendToDKAL.Location = new System.Drawing.Point(6, 56);
            this.checkBoxSendToDKAL.Name = "checkBoxSendToDKAL";
            this.checkBoxSendToDKAL.Size = new System.Drawing.Size(133, 24);
            this.checkBoxSendToDKAL.TabIndex = 2;
            this.checkBoxSendToDKAL.Text = "&Send til digital post";
            this.checkBoxSendToDKAL.UseVisualStyleBackColor = false;
            this.checkBoxSendToDKAL.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSendToDKAL.CheckedChanged += new System.EventHandler(this.checkBoxSendToDKAL_CheckedChanged);
            // 
            // labelMessageContent
            // 
            this.labelMessageContent.AutoSize = true;
            this.labelMessageContent.BackColor = System.Drawing.Color.Transparent;
            this.labelMessageContent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelMessageContent.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelMessageContent.Location = new System.Drawing.Point(7, 109);
            this.labelMessageContent.Name = "labelMessageContent";
            this.labelMessageContent.Size = new System.Drawing.Size(57, 12);
            this.labelMessageContent.TabIndex = 5;
            this.labelMessageContent.Text = "Evt. tekst";
            // 
            // buttonProcessMerge
            // 
            this.buttonProcessMerge.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonProcessMerge.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonProcessMerge.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonProcessMerge.Location = new System.Drawing.Point(363, 251);
            this.buttonProcessMerge.Name = "buttonProcessMerge";
            this.buttonProcessMerge.Size = new System.Drawing.Size(94, 20);
            this.buttonProcessMerge.TabIndex = 7;
            this.buttonProcessMerge.Text = "&Udfør";
            this.buttonProcessMerge.UseVisualStyleBackColor = false;
            // 
            // MailMergeDigitalPostControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBoxMailMerge);
            this.Controls.Add(this.groupBoxDigitalPost);
            this.MinimumSize = new System.Drawing.Size(570, 550);
            this.Name = "MailMergeDigitalPostControl";
            this.Size = new System.Drawing.Size(570, 550);
            this.groupBoxMailMerge.ResumeLayout(false);
            this.groupBoxDigitalPost.ResumeLayout(false);
            this.groupBoxDigitalPost.PerformLayout();
            this.ResumeLayout(false);

        }


        #endregion
    }
}
