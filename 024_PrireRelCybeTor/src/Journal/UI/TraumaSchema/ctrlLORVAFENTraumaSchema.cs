/*
 * Lays out a trauma schema in two columns: dated texts and journal panels on the left, and entry
 * buttons, a focused-cell description, a scrolling list of records and controls and a diagnoses
 * panel on the right. The four add methods each build an entry, put it in the list through
 * AddToList and route its cell descriptions to the description label. Each entry's own watcher
 * raises ControlChanged on edit, and SetAsViewOnly locks whatever is on screen when it is called.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Trauma;

namespace PrireRel.CybeTor.Journal.UI.TraumaSchema
{
    /// <summary>
    /// The view of the trauma schema (M4011): trauma date, anamnesis, treatment plan and
    /// correspondence notes, the list of trauma records and controls (newest on top), the text
    /// of the focused grid cell, and the panels the UIP loads the journal input, diagnoses and
    /// documents into. A change in any record or control is passed on as ControlChanged.
    /// </summary>
    public class ctrlLORVAFENTraumaSchema : UserControl
    {
        private IContainer components;
        internal PrireRel.Controls.GUIWatcher guiWatcherLORVAFENTraumaSchema;
        internal DateTimePicker DateTimePickerTraumaDate;
        internal GroupBox GroupBoxTraumaAnamnesis, GroupBoxTreatmentPlan, groupBoxCorrespondanceNotes;
        internal TextBox textBoxTraumaAnamnesis, TextBoxTreatmentPlan, textBoxCorrespondanceNotes;
        internal PrireRel.Controls.Button buttonCreateAnamnesisEntry, buttonCreateTreatmentPlanEntry, buttonCreateCorrespondanceNoteEntry;
        internal PrireRel.Controls.Button ButtonAddTraumaRecord, buttonAddTraumaControl, buttonExtractJournalInput;
        internal Panel PanelTraumaList;
        internal Panel panelDescription;
        private Label labelDescription;
        internal PrireRel.Controls.Panel panelTraumaJournalInput, panelJournalDiagnoseInput, panelTraumaDiagnoses, panelCorrespondanceDocuments;

        /// <summary>
        /// The records and controls added since the last save.
        /// </summary>
        internal ArrayList NewControlsSinceLast = new ArrayList();

        public event EventHandler ControlChanged;

        public ctrlLORVAFENTraumaSchema()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            // components holds the schema's GUIWatcher, so disposing it releases the watcher with
            // the control.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The panel starts hidden, so cell descriptions are shown only after this is set to true.
        /// </summary>
        public bool VisibleDescriptionPanel
        {
            get { return panelDescription.Visible; }
            set { panelDescription.Visible = value; }
        }

        public ctrlLORVAFENTraumaRecord addNewRecord()
        {
            ctrlLORVAFENTraumaRecord record = new ctrlLORVAFENTraumaRecord();
            // A new entry is stamped with the current date and time; loaded entries use their
            // documented date instead.
            record.LabelDate.Text = DateTime.Now.ToString();
            AddToList(record, record.guiWatcher1);
            record.GridCellDescriptionChanged += new ctrlLORVAFENTraumaRecord.GridCellDescriptionChangedEventHandler(GridCellDescriptionChanged);
            return record;
        }

        /// <summary>
        /// Builds the entry for a saved record; only its documented date is set here, and filling
        /// the grid is left to the caller.
        /// </summary>
        public ctrlLORVAFENTraumaRecord addRecord(LORVAFENTraumaSchemaRecordDataObject tsrd)
        {
            ctrlLORVAFENTraumaRecord record = new ctrlLORVAFENTraumaRecord();
            record.LabelDate.Text = tsrd.Status.Documented.Date.ToString();
            AddToList(record, record.guiWatcher1);
            record.GridCellDescriptionChanged += new ctrlLORVAFENTraumaRecord.GridCellDescriptionChangedEventHandler(GridCellDescriptionChanged);
            return record;
        }

        public ctrlLORVAFENTraumaControl addNewControl()
        {
            ctrlLORVAFENTraumaControl control = new ctrlLORVAFENTraumaControl();
            control.LabelDate.Text = DateTime.Now.ToString();
            AddToList(control, control.guiWatcher1);
            control.GridCellDescriptionChanged += new ctrlLORVAFENTraumaControl.GridCellDescriptionChangedEventHandler(GridCellDescriptionChanged);
            return control;
        }

        public ctrlLORVAFENTraumaControl addControl(LORVAFENTraumaSchemaControlDataObject tscd)
        {
            ctrlLORVAFENTraumaControl control = new ctrlLORVAFENTraumaControl();
            control.LabelDate.Text = tscd.Status.Documented.Date.ToString();
            AddToList(control, control.guiWatcher1);
            control.GridCellDescriptionChanged += new ctrlLORVAFENTraumaControl.GridCellDescriptionChangedEventHandler(GridCellDescriptionChanged);
            return control;
        }

        /// <summary>
        /// Removes the records and controls from the list only; the date, texts and panels keep
        /// their content.
        /// </summary>
        public void ClearControls()
        {
            PanelTraumaList.Controls.Clear();
        }

        /// <summary>
        /// Leaves the schema readable only: nothing can be typed or added.
        /// </summary>
        public void SetAsViewOnly()
        {
            DateTimePickerTraumaDate.Enabled = false;
            textBoxTraumaAnamnesis.ReadOnly = true;
            TextBoxTreatmentPlan.ReadOnly = true;
            textBoxCorrespondanceNotes.ReadOnly = true;
            foreach (System.Windows.Forms.Control button in new System.Windows.Forms.Control[] { buttonCreateAnamnesisEntry, buttonCreateTreatmentPlanEntry, buttonCreateCorrespondanceNoteEntry, ButtonAddTraumaRecord, buttonAddTraumaControl, buttonExtractJournalInput })
            {
                button.Enabled = false;
            }
            // Only entries already in the list are disabled; an entry added after this call stays
            // editable.
            foreach (System.Windows.Forms.Control control in PanelTraumaList.Controls)
            {
                control.Enabled = false;
            }
        }

        /// <summary>
        /// Controls docked at the top that are added later are docked first, so the newest entry
        /// appears above the earlier ones.
        /// </summary>
        private void AddToList(UserControl control, PrireRel.Controls.GUIWatcher watcher)
        {
            control.Dock = DockStyle.Top;
            PanelTraumaList.Controls.Add(control);
            // Tab order follows the collection order, so the newest entry, added last, gets the
            // highest index: with two entries the earlier gets 0 and the new one 1.
            int tabIndex = 0;
            foreach (System.Windows.Forms.Control c in PanelTraumaList.Controls)
            {
                c.TabIndex = tabIndex++;
            }
            // Each entry's watcher gets its own subscription, so an edit in any one of them
            // reaches ControlChanged.
            watcher.ContentChanged += new EventHandler(watcher_ContentChanged);
        }

        private void watcher_ContentChanged(object sender, EventArgs e)
        {
            if (ControlChanged != null)
            {
                // The EventArgs passed on are null, so handlers must not read them.
                ControlChanged(this, null);
            }
        }

        private void GridCellDescriptionChanged(object sender, DescriptionStringEventArgs e)
        {
            // Whichever record or control raised the event sets the text, replacing the previous
            // description.
            labelDescription.Text = e.DescriptionString;
        }

        /// <summary>
        /// Builds a top-docked group of fixed height 110 holding a multiline text box and an
        /// 80-wide button at its right edge.
        /// </summary>
        private GroupBox TextGroup(string name, string text, out TextBox textBox, string textBoxName, out PrireRel.Controls.Button button, string buttonName)
        {
            GroupBox group = new GroupBox();
            group.Name = name;
            group.Text = text;
            group.Dock = DockStyle.Top;
            group.Height = 110;
            textBox = new TextBox();
            textBox.Name = textBoxName;
            textBox.Multiline = true;
            textBox.ScrollBars = ScrollBars.Vertical;
            textBox.Dock = DockStyle.Fill;
            button = new PrireRel.Controls.Button();
            button.Name = buttonName;
            button.Text = "Ny &tekst";
            button.Dock = DockStyle.Right;
            button.Width = 80;
            // The fill-docked text box is added before the button so it is laid out last and takes
            // only the space the right-docked button leaves.
            group.Controls.Add(textBox);
            group.Controls.Add(button);
            return group;
        }

        /// <summary>
        /// Returns an empty top-docked panel of the given height for a child function to load into;
        /// a caller may change the dock, as panelTraumaDiagnoses does.
        /// </summary>
        private static PrireRel.Controls.Panel ViewPort(string name, int height)
        {
            PrireRel.Controls.Panel panel = new PrireRel.Controls.Panel();
            panel.Name = name;
            panel.Dock = DockStyle.Top;
            panel.Height = height;
            return panel;
        }

        /// <summary>
        /// PanelTraumaList is added first so that, docked Fill, it is laid out last and gets the
        /// space left by the left column, buttons, description and the bottom diagnoses panel.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            guiWatcherLORVAFENTraumaSchema = new PrireRel.Controls.GUIWatcher(components);
            SuspendLayout();

            // Left: date, texts and the journal input.
            Panel panelLeft = new Panel();
            panelLeft.Dock = DockStyle.Left;
            panelLeft.Width = 420;
            panelLeft.AutoScroll = true;
            Panel panelDate = new Panel();
            panelDate.Dock = DockStyle.Top;
            panelDate.Height = 28;
            Label labelDate = new Label();
            labelDate.Text = "Traumedato:";
            labelDate.SetBounds(4, 7, 90, 16);
            DateTimePickerTraumaDate = new DateTimePicker();
            DateTimePickerTraumaDate.Name = "DateTimePickerTraumaDate";
            DateTimePickerTraumaDate.Format = DateTimePickerFormat.Short;
            DateTimePickerTraumaDate.SetBounds(96, 4, 120, 20);
            panelDate.Controls.Add(labelDate);
            panelDate.Controls.Add(DateTimePickerTraumaDate);
            GroupBoxTraumaAnamnesis = TextGroup("GroupBoxTraumaAnamnesis", "Anamnese", out textBoxTraumaAnamnesis, "textBoxTraumaAnamnesis", out buttonCreateAnamnesisEntry, "buttonCreateAnamnesisEntry");
            GroupBoxTreatmentPlan = TextGroup("GroupBoxTreatmentPlan", "Behandlingsplan", out TextBoxTreatmentPlan, "TextBoxTreatmentPlan", out buttonCreateTreatmentPlanEntry, "buttonCreateTreatmentPlanEntry");
            groupBoxCorrespondanceNotes = TextGroup("groupBoxCorrespondanceNotes", "Korrespondance", out textBoxCorrespondanceNotes, "textBoxCorrespondanceNotes", out buttonCreateCorrespondanceNoteEntry, "buttonCreateCorrespondanceNoteEntry");
            panelCorrespondanceDocuments = ViewPort("panelCorrespondanceDocuments", 120);
            panelTraumaJournalInput = ViewPort("panelTraumaJournalInput", 100);
            panelJournalDiagnoseInput = ViewPort("panelJournalDiagnoseInput", 100);
            // Top-docked controls added later sit higher, so they are added bottom first.
            panelLeft.Controls.AddRange(new System.Windows.Forms.Control[] { panelJournalDiagnoseInput, panelTraumaJournalInput, panelCorrespondanceDocuments, groupBoxCorrespondanceNotes, GroupBoxTreatmentPlan, GroupBoxTraumaAnamnesis, panelDate });

            // Right: buttons, the description of the focused cell, the records and controls and
            // the diagnoses.
            Panel panelButtons = new Panel();
            panelButtons.Dock = DockStyle.Top;
            panelButtons.Height = 30;
            ButtonAddTraumaRecord = new PrireRel.Controls.Button();
            ButtonAddTraumaRecord.Name = "ButtonAddTraumaRecord";
            ButtonAddTraumaRecord.Text = "Ny &registrering";
            ButtonAddTraumaRecord.SetBounds(4, 3, 120, 23);
            buttonAddTraumaControl = new PrireRel.Controls.Button();
            buttonAddTraumaControl.Name = "buttonAddTraumaControl";
            buttonAddTraumaControl.Text = "Ny &kontrol";
            buttonAddTraumaControl.SetBounds(128, 3, 120, 23);
            buttonExtractJournalInput = new PrireRel.Controls.Button();
            buttonExtractJournalInput.Name = "buttonExtractJournalInput";
            buttonExtractJournalInput.Text = "Overfør til &journal";
            buttonExtractJournalInput.SetBounds(252, 3, 140, 23);
            panelButtons.Controls.AddRange(new System.Windows.Forms.Control[] { ButtonAddTraumaRecord, buttonAddTraumaControl, buttonExtractJournalInput });
            panelDescription = new Panel();
            panelDescription.Dock = DockStyle.Top;
            panelDescription.Height = 22;
            panelDescription.Visible = false;
            labelDescription = new Label();
            labelDescription.Dock = DockStyle.Fill;
            panelDescription.Controls.Add(labelDescription);
            PanelTraumaList = new Panel();
            PanelTraumaList.Name = "PanelTraumaList";
            PanelTraumaList.Dock = DockStyle.Fill;
            PanelTraumaList.AutoScroll = true;
            panelTraumaDiagnoses = ViewPort("panelTraumaDiagnoses", 150);
            panelTraumaDiagnoses.Dock = DockStyle.Bottom;

            guiWatcherLORVAFENTraumaSchema.SetNotifyOnChange(DateTimePickerTraumaDate, true);
            guiWatcherLORVAFENTraumaSchema.SetNotifyOnChange(textBoxTraumaAnamnesis, true);
            guiWatcherLORVAFENTraumaSchema.SetNotifyOnChange(TextBoxTreatmentPlan, true);
            guiWatcherLORVAFENTraumaSchema.SetNotifyOnChange(textBoxCorrespondanceNotes, true);

            Controls.Add(PanelTraumaList);
            Controls.Add(panelTraumaDiagnoses);
            Controls.Add(panelDescription);
            Controls.Add(panelButtons);
            Controls.Add(panelLeft);
            Name = "ctrlLORVAFENTraumaSchema";
            Size = new Size(1000, 640);
            ResumeLayout(false);
        }
    }
}
