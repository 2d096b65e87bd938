/*
 * Builds the help text admin screen entirely in code. InitializeComponent creates every control,
 * styles the two lists and the detail labels through SetUpListView and SetUpLabel, then places
 * them with anchors so the screen resizes. The module list and the help text list sit side by side
 * above the details group box, with Save and Reset below it.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Administration.UI.HelpText
{
    /// <summary>
    /// The help text admin screen: the modules that own help texts on the left, the selected
    /// module's texts beside them, and the selected text's details below with save and reset.
    /// </summary>
    public class HelpTextControl : System.Windows.Forms.UserControl
    {
        internal System.Windows.Forms.Label labelTitle;
        internal PrireRel.ObdeRa.Controls.ListView listViewModules;
        internal ColumnHeader columnHeaderFunctionId;
        internal ColumnHeader columnHeaderFunctionName;
        internal PrireRel.ObdeRa.Controls.ListView listViewHelpText;
        internal ColumnHeader columnHeaderName;
        internal ColumnHeader columnHeaderDescription;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxDetails;
        private PrireRel.ObdeRa.Controls.Label labelHelpTextId;
        private PrireRel.ObdeRa.Controls.Label labelFunctionID;
        private PrireRel.ObdeRa.Controls.Label labelFunctionName;
        private PrireRel.ObdeRa.Controls.Label labelName;
        private PrireRel.ObdeRa.Controls.Label labelShortName;
        private PrireRel.ObdeRa.Controls.Label labelDescription;
        private PrireRel.ObdeRa.Controls.Label labelHelpText;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHelpTextId;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFunctionID;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFunctionName;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxName;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxShortName;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDescription;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHelpText;
        internal PrireRel.ObdeRa.Controls.Button buttonSave;
        internal PrireRel.ObdeRa.Controls.Button buttonReset;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public HelpTextControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The base Dispose call still has to run when disposing is false, because it releases
            // the control's own window resources.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Each detail label gets the same font and a fixed 96 by 16 box, so only its text and
        /// position differ. The left column steps 28 pixels down from y=24 to keep the labels level
        /// with text boxes at x=112, which sit 3 pixels higher.
        /// </summary>
        private static void SetUpLabel(PrireRel.ObdeRa.Controls.Label label, string text, int x, int y)
        {
            label.Font = new System.Drawing.Font("Verdana", 7F);
            label.Location = new System.Drawing.Point(x, y);
            label.Size = new System.Drawing.Size(96, 16);
            label.Text = text;
        }

        /// <summary>
        /// HideSelection is false so the chosen row stays highlighted while focus moves into the
        /// detail fields. MultiSelect is false so at most one module or text is selected at a time.
        /// </summary>
        private static void SetUpListView(PrireRel.ObdeRa.Controls.ListView listView, ColumnHeader[] columns)
        {
            listView.Columns.AddRange(columns);
            listView.Font = new System.Drawing.Font("Verdana", 7F);
            listView.FullRowSelect = true;
            listView.GridLines = true;
            listView.HideSelection = false;
            listView.MultiSelect = false;
            listView.View = System.Windows.Forms.View.Details;
        }

        #region Component Designer generated code
        /// <summary>
        /// The group box is anchored to the bottom and not the top, so it keeps its 232 pixel
        /// height while both lists stretch. For example, if the control grows from 540 to 640
        /// pixels high, the lists grow from 240 to 340 pixels and the group box moves from y=272 to
        /// y=372. Only Name, Description and Text are editable; the other detail boxes are
        /// read-only.
        /// </summary>
        private void InitializeComponent()
        {
            this.labelTitle = new System.Windows.Forms.Label();
            this.listViewModules = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderFunctionId = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderFunctionName = new System.Windows.Forms.ColumnHeader();
            this.listViewHelpText = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDescription = new System.Windows.Forms.ColumnHeader();
            this.groupBoxDetails = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelHelpTextId = new PrireRel.ObdeRa.Controls.Label();
            this.labelFunctionID = new PrireRel.ObdeRa.Controls.Label();
            this.labelFunctionName = new PrireRel.ObdeRa.Controls.Label();
            this.labelName = new PrireRel.ObdeRa.Controls.Label();
            this.labelShortName = new PrireRel.ObdeRa.Controls.Label();
            this.labelDescription = new PrireRel.ObdeRa.Controls.Label();
            this.labelHelpText = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxHelpTextId = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFunctionID = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFunctionName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxShortName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxDescription = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxHelpText = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonReset = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxDetails.SuspendLayout();
            this.SuspendLayout();
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(760, 16);
            this.labelTitle.Text = "Hjælpetekster";
            // 
            // listViewModules
            // 
            this.columnHeaderFunctionId.Text = "Funktion";
            this.columnHeaderFunctionId.Width = 70;
            this.columnHeaderFunctionName.Text = "Navn";
            this.columnHeaderFunctionName.Width = 220;
            SetUpListView(this.listViewModules, new ColumnHeader[] { this.columnHeaderFunctionId, this.columnHeaderFunctionName });
            this.listViewModules.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            this.listViewModules.Location = new System.Drawing.Point(8, 24);
            this.listViewModules.Name = "listViewModules";
            this.listViewModules.Size = new System.Drawing.Size(300, 240);
            this.listViewModules.TabIndex = 0;
            // 
            // listViewHelpText
            // 
            this.columnHeaderName.Text = "Navn";
            this.columnHeaderName.Width = 180;
            this.columnHeaderDescription.Text = "Beskrivelse";
            this.columnHeaderDescription.Width = 240;
            SetUpListView(this.listViewHelpText, new ColumnHeader[] { this.columnHeaderName, this.columnHeaderDescription });
            this.listViewHelpText.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.listViewHelpText.Location = new System.Drawing.Point(316, 24);
            this.listViewHelpText.Name = "listViewHelpText";
            this.listViewHelpText.Size = new System.Drawing.Size(436, 240);
            this.listViewHelpText.TabIndex = 1;
            // 
            // groupBoxDetails
            // 
            this.groupBoxDetails.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.groupBoxDetails.Controls.Add(this.labelHelpTextId);
            this.groupBoxDetails.Controls.Add(this.textBoxHelpTextId);
            this.groupBoxDetails.Controls.Add(this.labelFunctionID);
            this.groupBoxDetails.Controls.Add(this.textBoxFunctionID);
            this.groupBoxDetails.Controls.Add(this.labelFunctionName);
            this.groupBoxDetails.Controls.Add(this.textBoxFunctionName);
            this.groupBoxDetails.Controls.Add(this.labelName);
            this.groupBoxDetails.Controls.Add(this.textBoxName);
            this.groupBoxDetails.Controls.Add(this.labelShortName);
            this.groupBoxDetails.Controls.Add(this.textBoxShortName);
            this.groupBoxDetails.Controls.Add(this.labelDescription);
            this.groupBoxDetails.Controls.Add(this.textBoxDescription);
            this.groupBoxDetails.Controls.Add(this.labelHelpText);
            this.groupBoxDetails.Controls.Add(this.textBoxHelpText);
            this.groupBoxDetails.Location = new System.Drawing.Point(8, 272);
            this.groupBoxDetails.Name = "groupBoxDetails";
            this.groupBoxDetails.Size = new System.Drawing.Size(744, 232);
            this.groupBoxDetails.TabIndex = 2;
            this.groupBoxDetails.TabStop = false;
            this.groupBoxDetails.Text = "Hjælpetekst";
            SetUpLabel(this.labelHelpTextId, "Id", 8, 24);
            SetUpLabel(this.labelFunctionID, "Funktion", 8, 52);
            SetUpLabel(this.labelFunctionName, "Funktionsnavn", 8, 80);
            SetUpLabel(this.labelName, "Navn", 8, 108);
            SetUpLabel(this.labelShortName, "Kontrol", 8, 136);
            SetUpLabel(this.labelDescription, "Beskrivelse", 8, 164);
            SetUpLabel(this.labelHelpText, "Tekst", 376, 24);
            this.textBoxHelpTextId.Location = new System.Drawing.Point(112, 21);
            this.textBoxHelpTextId.ReadOnly = true;
            this.textBoxHelpTextId.Size = new System.Drawing.Size(64, 20);
            this.textBoxFunctionID.Location = new System.Drawing.Point(112, 49);
            this.textBoxFunctionID.ReadOnly = true;
            this.textBoxFunctionID.Size = new System.Drawing.Size(64, 20);
            this.textBoxFunctionName.Location = new System.Drawing.Point(112, 77);
            this.textBoxFunctionName.ReadOnly = true;
            this.textBoxFunctionName.Size = new System.Drawing.Size(248, 20);
            this.textBoxName.Location = new System.Drawing.Point(112, 105);
            this.textBoxName.Size = new System.Drawing.Size(248, 20);
            this.textBoxName.TabIndex = 3;
            this.textBoxShortName.Location = new System.Drawing.Point(112, 133);
            this.textBoxShortName.ReadOnly = true;
            this.textBoxShortName.Size = new System.Drawing.Size(248, 20);
            this.textBoxDescription.Location = new System.Drawing.Point(112, 161);
            this.textBoxDescription.Size = new System.Drawing.Size(248, 20);
            this.textBoxDescription.TabIndex = 4;
            this.textBoxHelpText.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.textBoxHelpText.Location = new System.Drawing.Point(376, 44);
            this.textBoxHelpText.Multiline = true;
            this.textBoxHelpText.ScrollBars = ScrollBars.Vertical;
            this.textBoxHelpText.Size = new System.Drawing.Size(360, 180);
            this.textBoxHelpText.TabIndex = 5;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonSave.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonSave.Location = new System.Drawing.Point(688, 512);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(64, 20);
            this.buttonSave.TabIndex = 6;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            // 
            // buttonReset
            // 
            this.buttonReset.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.buttonReset.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonReset.Location = new System.Drawing.Point(8, 512);
            this.buttonReset.Name = "buttonReset";
            this.buttonReset.Size = new System.Drawing.Size(64, 20);
            this.buttonReset.TabIndex = 7;
            this.buttonReset.Text = "&Nulstil";
            this.buttonReset.UseVisualStyleBackColor = false;
            // 
            // HelpTextControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.listViewModules);
            this.Controls.Add(this.listViewHelpText);
            this.Controls.Add(this.groupBoxDetails);
            this.Controls.Add(this.buttonSave);
            this.Controls.Add(this.buttonReset);
            this.Controls.Add(this.labelTitle);
            this.Name = "HelpTextControl";
            this.Size = new System.Drawing.Size(760, 540);
            this.groupBoxDetails.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
