/*
 * Lays out the keyword view. It turns each button click and each list or picker change into one of
 * its public events, sent through Raise with this control as sender. The picker and the list
 * events carry the original event args; for button clicks those are the click's args.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Admin.UI.Keywords
{
    /// <summary>
    /// The view of the keyword administration (F13200): the keyword picker with its add, rename
    /// and delete buttons, the list of the chosen keyword's items (text, value, sort order), and
    /// the input panel where an item is edited and saved.
    /// </summary>
    public class ctrlKeywords : UserControl
    {
        /// <summary>
        /// guiWatcher1 and guiValidator1 are built with this container, so disposing it in Dispose
        /// reaches both.
        /// </summary>
        private IContainer components;
        private Panel panelKeyword;
        private Panel panelValueButtons;
        private Panel panelItem;
        private Label labelKeyword;
        internal ComboBox comboBoxKeywords;
        private PrireRel.Controls.Button buttonAddKeyword;
        private PrireRel.Controls.Button buttonRenameKeyword;
        private PrireRel.Controls.Button buttonDeleteKeyword;
        internal ListView listViewKeywords;
        private ColumnHeader columnHeaderText;
        private ColumnHeader columnHeaderValue;
        private ColumnHeader columnHeaderSortOrder;
        private PrireRel.Controls.Button buttonAddValue;
        private PrireRel.Controls.Button buttonDeleteValue;
        private PrireRel.Controls.Button buttonSaveValue;
        private Label labelText;
        private Label labelValue;
        private Label labelSortOrder;
        internal PrireRel.Controls.TextBox textBoxText;
        internal PrireRel.Controls.TextBox textBoxValue;
        internal PrireRel.Controls.TextBox textBoxSortOrder;
        internal PrireRel.Controls.Button buttonHourCalculator;
        /// <summary>
        /// Set to notify on changes to the text, value and sort order boxes.
        /// </summary>
        internal PrireRel.Controls.GUIWatcher guiWatcher1;
        internal PrireRel.Controls.GUIValidator guiValidator1;

        /// <summary>
        /// Raised by the Nyt, Omdøb and Slet buttons beside the picker.
        /// </summary>
        public event EventHandler AddKeyword;
        public event EventHandler RenameKeyword;
        public event EventHandler DeleteKeyword;
        /// <summary>
        /// Raised when another keyword is chosen, so its items are listed.
        /// </summary>
        public event EventHandler EditKeyword;
        /// <summary>
        /// AddValue and DeleteValue come from the two buttons in the right-hand panel, and
        /// SaveValue from the Gem button.
        /// </summary>
        public event EventHandler AddValue;
        /// <summary>
        /// Raised when the item selection changes, so the chosen item is shown in the input panel.
        /// </summary>
        public event EventHandler EditValue;
        public event EventHandler DeleteValue;
        public event EventHandler SaveValue;
        /// <summary>
        /// Raised when an item is double-clicked or activated by Enter.
        /// </summary>
        public event EventHandler ActivateValue;

        public ctrlKeywords()
        {
            InitializeComponent();
            // The hour calculator button is hidden and shown before the control is put on a
            // window; with the handles made here first, Mono makes the button's window inside
            // this control rather than on a window of its own that is never put back.
            CreateControl();
        }

        /// <summary>
        /// Because the delegate is copied into the parameter, the null test and the call use the
        /// same delegate. An event with no subscriber does nothing.
        /// </summary>
        private static void Raise(EventHandler handler, object sender, EventArgs e)
        {
            if (handler != null)
            {
                handler(sender, e);
            }
        }

        /// <summary>
        /// The drop-down list style allows no typed text, so SelectedIndex is -1 only when no item
        /// is selected.
        /// </summary>
        private void comboBoxKeywords_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Clearing the items while the keywords are reloaded leaves no keyword to list.
            if (comboBoxKeywords.SelectedIndex >= 0)
            {
                Raise(EditKeyword, this, e);
            }
        }

        /// <summary>
        /// Controls are docked from the last-added one back to the first. So panelKeyword takes the
        /// top, panelItem the bottom and panelValueButtons the right, and listViewKeywords, added
        /// first, fills what is left.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            labelKeyword = new Label();
            comboBoxKeywords = new ComboBox();
            buttonAddKeyword = new PrireRel.Controls.Button();
            buttonRenameKeyword = new PrireRel.Controls.Button();
            buttonDeleteKeyword = new PrireRel.Controls.Button();
            listViewKeywords = new ListView();
            columnHeaderText = new ColumnHeader();
            columnHeaderValue = new ColumnHeader();
            columnHeaderSortOrder = new ColumnHeader();
            buttonAddValue = new PrireRel.Controls.Button();
            buttonDeleteValue = new PrireRel.Controls.Button();
            buttonSaveValue = new PrireRel.Controls.Button();
            labelText = new Label();
            labelValue = new Label();
            labelSortOrder = new Label();
            textBoxText = new PrireRel.Controls.TextBox();
            textBoxValue = new PrireRel.Controls.TextBox();
            textBoxSortOrder = new PrireRel.Controls.TextBox();
            buttonHourCalculator = new PrireRel.Controls.Button();
            guiWatcher1 = new PrireRel.Controls.GUIWatcher(components);
            guiValidator1 = new PrireRel.Controls.GUIValidator(components);
            panelKeyword = new Panel();
            panelValueButtons = new Panel();
            panelItem = new Panel();
            SuspendLayout();

            labelKeyword.Location = new Point(12, 15);
            labelKeyword.Size = new Size(100, 20);
            labelKeyword.Text = "Nøgleord";
            labelKeyword.Name = "labelKeyword";

            comboBoxKeywords.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxKeywords.Location = new Point(132, 12);
            comboBoxKeywords.Size = new Size(300, 21);
            comboBoxKeywords.MaxDropDownItems = 25;
            comboBoxKeywords.Name = "comboBoxKeywords";
            comboBoxKeywords.TabIndex = 0;
            comboBoxKeywords.SelectedIndexChanged += new EventHandler(comboBoxKeywords_SelectedIndexChanged);

            buttonAddKeyword.Location = new Point(440, 12);
            buttonAddKeyword.Size = new Size(75, 21);
            buttonAddKeyword.Text = "&Nyt";
            buttonAddKeyword.Name = "buttonAddKeyword";
            buttonAddKeyword.TabIndex = 1;
            buttonAddKeyword.Click += delegate(object sender, EventArgs e) { Raise(AddKeyword, this, e); };

            buttonRenameKeyword.Location = new Point(521, 12);
            buttonRenameKeyword.Size = new Size(75, 21);
            buttonRenameKeyword.Text = "&Omdøb";
            buttonRenameKeyword.Name = "buttonRenameKeyword";
            buttonRenameKeyword.TabIndex = 2;
            buttonRenameKeyword.Click += delegate(object sender, EventArgs e) { Raise(RenameKeyword, this, e); };

            buttonDeleteKeyword.Location = new Point(602, 12);
            buttonDeleteKeyword.Size = new Size(75, 21);
            buttonDeleteKeyword.Text = "&Slet";
            buttonDeleteKeyword.Name = "buttonDeleteKeyword";
            buttonDeleteKeyword.TabIndex = 3;
            buttonDeleteKeyword.Click += delegate(object sender, EventArgs e) { Raise(DeleteKeyword, this, e); };

            columnHeaderText.Text = "Tekst";
            columnHeaderText.Width = 250;
            columnHeaderValue.Text = "Værdi";
            columnHeaderValue.Width = 300;
            columnHeaderSortOrder.Text = "Sortering";
            columnHeaderSortOrder.Width = 80;
            listViewKeywords.Columns.AddRange(new ColumnHeader[] { columnHeaderText, columnHeaderValue, columnHeaderSortOrder });
            listViewKeywords.View = View.Details;
            listViewKeywords.FullRowSelect = true;
            listViewKeywords.HideSelection = false;
            listViewKeywords.MultiSelect = false;
            listViewKeywords.Dock = DockStyle.Fill;
            listViewKeywords.Name = "listViewKeywords";
            listViewKeywords.TabIndex = 4;
            listViewKeywords.SelectedIndexChanged += delegate(object sender, EventArgs e) { Raise(EditValue, this, e); };
            listViewKeywords.ItemActivate += delegate(object sender, EventArgs e) { Raise(ActivateValue, this, e); };
            buttonAddValue.Location = new Point(8, 0);
            buttonAddValue.Size = new Size(90, 21);
            buttonAddValue.Text = "Ny &værdi";
            buttonAddValue.Name = "buttonAddValue";
            buttonAddValue.TabIndex = 5;
            buttonAddValue.Click += delegate(object sender, EventArgs e) { Raise(AddValue, this, e); };
            buttonDeleteValue.Location = new Point(8, 27);
            buttonDeleteValue.Size = new Size(90, 21);
            buttonDeleteValue.Text = "Slet v&ærdi";
            buttonDeleteValue.Name = "buttonDeleteValue";
            buttonDeleteValue.TabIndex = 6;
            buttonDeleteValue.Click += delegate(object sender, EventArgs e) { Raise(DeleteValue, this, e); };
            labelText.Location = new Point(12, 9);
            labelText.Size = new Size(100, 20);
            labelText.Text = "Tekst";
            labelText.Name = "labelText";
            textBoxText.Location = new Point(132, 6);
            textBoxText.Size = new Size(392, 20);
            textBoxText.Name = "textBoxText";
            textBoxText.TabIndex = 7;
            labelValue.Location = new Point(12, 35);
            labelValue.Size = new Size(100, 20);
            labelValue.Text = "Værdi";
            labelValue.Name = "labelValue";

            // Multiline, since an item value may hold line breaks.
            textBoxValue.Location = new Point(132, 32);
            textBoxValue.Size = new Size(392, 60);
            textBoxValue.Multiline = true;
            textBoxValue.ScrollBars = ScrollBars.Vertical;
            textBoxValue.Name = "textBoxValue";
            textBoxValue.TabIndex = 8;
            buttonHourCalculator.Location = new Point(538, 32);
            buttonHourCalculator.Size = new Size(63, 20);
            buttonHourCalculator.Text = "&Beregn";
            buttonHourCalculator.Name = "buttonHourCalculator";
            buttonHourCalculator.TabIndex = 9;
            labelSortOrder.Location = new Point(12, 101);
            labelSortOrder.Size = new Size(100, 20);
            labelSortOrder.Text = "Sortering";
            labelSortOrder.Name = "labelSortOrder";
            textBoxSortOrder.Location = new Point(132, 98);
            textBoxSortOrder.Size = new Size(96, 20);
            textBoxSortOrder.Name = "textBoxSortOrder";
            textBoxSortOrder.TabIndex = 10;
            buttonSaveValue.Location = new Point(449, 98);
            buttonSaveValue.Size = new Size(75, 21);
            buttonSaveValue.Text = "&Gem";
            buttonSaveValue.Name = "buttonSaveValue";
            buttonSaveValue.TabIndex = 11;
            buttonSaveValue.Click += delegate(object sender, EventArgs e) { Raise(SaveValue, this, e); };

            guiWatcher1.SetNotifyOnChange(textBoxText, true);
            guiWatcher1.SetNotifyOnChange(textBoxValue, true);
            guiWatcher1.SetNotifyOnChange(textBoxSortOrder, true);
            // The sort order is parsed as an int when the item is saved.
            guiValidator1.SetIsNumber(textBoxSortOrder, true);

            // Docked rather than anchored, so the list takes the room the window gives.
            panelKeyword.Controls.AddRange(new Control[] { labelKeyword, comboBoxKeywords, buttonAddKeyword, buttonRenameKeyword, buttonDeleteKeyword });
            panelKeyword.Dock = DockStyle.Top;
            panelKeyword.Height = 44;
            panelValueButtons.Controls.AddRange(new Control[] { buttonAddValue, buttonDeleteValue });
            panelValueButtons.Dock = DockStyle.Right;
            panelValueButtons.Width = 110;
            panelItem.Controls.AddRange(new Control[] { labelText, textBoxText, labelValue, textBoxValue, buttonHourCalculator,
                labelSortOrder, textBoxSortOrder, buttonSaveValue });
            panelItem.Dock = DockStyle.Bottom;
            panelItem.Height = 130;
            Controls.AddRange(new Control[] { listViewKeywords, panelValueButtons, panelItem, panelKeyword });
            BackColor = Color.FromArgb(242, 248, 253);
            Name = "ctrlKeywords";
            Size = new Size(790, 480);
            ResumeLayout(false);
        }

        /// <summary>
        /// Releases the watcher and validator through their container before the base disposes the
        /// child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
