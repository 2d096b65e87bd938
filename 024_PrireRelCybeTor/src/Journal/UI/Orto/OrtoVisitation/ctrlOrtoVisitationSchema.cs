/*
 * Builds an orthodontic visitation form entirely in code and copies values both ways between its
 * inputs and an OrtoVisitationSchemaDataObject. The constructor lays out the controls, then fills
 * the coded combo boxes and the risk list from the data object's static symbol ranges. Each coded
 * combo box keeps a ComboBoxConfig in its Tag; ChoiceOf reads that config back, so those boxes
 * must be prepared before FillDataObject runs. FillGUI shows an object and FillDataObject reads
 * the inputs back into one. Content changes from watched inputs and from the four numeric inputs
 * all surface as the single ControlChanged event, while two buttons raise their own events.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.BM.OrtoVisitation;
using PrireRel.Journal;

namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoVisitation
{
    /// <summary>
    /// The view of the orthodontic visitation schema (M10310): dentition, occlusion, space,
    /// function, risk evaluation and status, and the panels the UIP loads the main diagnoses
    /// (M51_A), the journal input (M70) and the journal (M51) into.
    /// </summary>
    public class ctrlOrtoVisitationSchema : UserControl
    {
        /// <summary>
        /// Owns guiWatcher1, so disposing the control in Dispose also disposes the watcher.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// Reports content changes of every input registered with SetNotifyOnChange through
        /// ContentChanged, which is wired to OnControlChanged.
        /// </summary>
        internal PrireRel.Controls.GUIWatcher guiWatcher1;

        private Panel panelDentition;
        /// <summary>
        /// Only these labels are kept as fields; every other label is reachable only through its
        /// parent's Controls.
        /// </summary>
        internal Label Label5, Label6, Label7, Label8, Label10, Label11, Label31;
        internal PrireRel.Controls.TextBox TextBoxDentitionD, TextBoxDentitionM, TextBoxDentitionAfvigelser, TextBoxInv, TextBoxAplasi;
        internal PrireRel.Controls.ComboBox ComboBoxAgenesi, ComboBoxEctopi;

        /// <summary>
        /// A bordered panel to which this class adds no inputs.
        /// </summary>
        internal PrireRel.Controls.Panel panelViewDiagnose;

        internal GroupBox GroupBox2;
        internal PrireRel.Controls.ComboBox ComboBoxOkklSag6H, ComboBoxOkklSag3H, ComboBoxOkklVertH, ComboBoxOkklSag6V, ComboBoxOkklSag3V, ComboBoxOkklVertV;
        internal CheckBox CheckBoxKBH, CheckBoxSBH, CheckBoxKBV, CheckBoxSBV;
        internal PrireRel.Controls.TextBox TextBoxKBH, TextBoxSBH, TextBoxKBV, TextBoxSBV;
        internal PrireRel.Controls.TextBox TextBoxHOB1P, TextBoxHOBP1, TextBoxVOB1P, TextBoxVOBP1;
        /// <summary>
        /// Each is limited to -20..20 by NewNumeric and reports changes through ValueChanged
        /// instead of the watcher.
        /// </summary>
        internal NumericUpDown NumericCenterlineUpRight, NumericCenterlineUpLeft, NumericCenterlineLowRight, NumericCenterlineLowLeft;
        internal PrireRel.Controls.TextBox TextBoxOkklNotes;

        internal GroupBox GroupBox3;
        internal PrireRel.Controls.TextBox TextBoxDiastema, TextBoxSpacingOKRight, TextBoxSpacingOKIncisives, TextBoxSpacingOKLeft,
            TextBoxSpacingUKRight, TextBoxSpacingUKIncisives, TextBoxSpacingUKLeft, TextBoxSpacingNotes;

        internal GroupBox GroupBox4;
        internal PrireRel.Controls.ComboBox ComboBoxProfile, ComboBoxVerticalInsicivRelation, ComboBoxTMJ, ComboBoxLip, ComboBoxLeading, ComboBoxTongueFunction;
        internal PrireRel.Controls.TextBox TextBoxHabitsSinking;

        internal GroupBox GroupBox6;
        /// <summary>
        /// Holds the JournalSymbolObject instances themselves, shown by their Term, so checked
        /// items can be handed back as symbols.
        /// </summary>
        internal CheckedListBox CheckedListBoxRisikovurdering;
        internal PrireRel.Controls.TextBox TextBoxRiskOther, TextBoxRiskNote, TextBoxMundHygiejne, TextBoxTrauma, TextBoxErosions;
        private PrireRel.Controls.Button buttonRefreshFromContinuation;

        internal GroupBox GroupBox7;
        internal PrireRel.Controls.ComboBox ComboBoxOrtoStatus;
        internal PrireRel.Controls.TextBox TextBoxNewVisitation;
        private PrireRel.Controls.Button buttonNewVisitation;
        internal PrireRel.Controls.Button buttonSendNemSMS;

        /// <summary>
        /// Bordered panels with no inputs of their own; only panelParserDiagnose is in the list
        /// that SetAsViewOnly disables.
        /// </summary>
        internal PrireRel.Controls.Panel panelParserDiagnose;
        internal PrireRel.Controls.Panel panelKontinuation;

        /// <summary>
        /// Raised on every change of an input.
        /// </summary>
        public event EventHandler ControlChanged;
        /// <summary>
        /// Raised when a new visitation is to be booked.
        /// </summary>
        public event EventHandler NewOrtoVisitationBooking;
        /// <summary>
        /// Raised when mouth hygiene, trauma, erosions and agenesis are to be read again from the
        /// journal.
        /// </summary>
        public event EventHandler RefreshSchemaFromContinuation;

        /// <summary>
        /// Builds the layout and then fills the choices.
        /// </summary>
        public ctrlOrtoVisitationSchema()
        {
            InitializeComponent();
            // Must follow InitializeComponent, because it populates combo boxes and the list that
            // only exist afterwards.
            InitComboBoxes();
        }

        /// <summary>
        /// The coded choices take their terms from the symbol ranges; a choice with a note entry
        /// takes typed text for that entry.
        /// </summary>
        private void InitComboBoxes()
        {
            // Each coded box gets a config naming its symbol range and its note result and
            // outcome. The four sagittal boxes share OkklSagRange and each gets its own
            // OkklSageComparer.
            PrepareComboBox(ComboBoxAgenesi, new ComboBoxConfig(OrtoVisitationSchemaDataObject.AgenesiRange, OrtoVisitationSchemaDataObject.RESULT_AGENESI_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_AGENESI_NOTE));
            PrepareComboBox(ComboBoxEctopi, new ComboBoxConfig(OrtoVisitationSchemaDataObject.EctopiRange, OrtoVisitationSchemaDataObject.RESULT_ECTOPI_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_ECTOPI_NOTE));
            PrepareComboBox(ComboBoxOkklSag6H, new ComboBoxConfig(OrtoVisitationSchemaDataObject.OkklSagRange, OrtoVisitationSchemaDataObject.RESULT_SAG6_RIGHT_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_OKKL_SAG_NOTE, new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklSag3H, new ComboBoxConfig(OrtoVisitationSchemaDataObject.OkklSagRange, OrtoVisitationSchemaDataObject.RESULT_SAG3_RIGHT_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_OKKL_SAG_NOTE, new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklSag6V, new ComboBoxConfig(OrtoVisitationSchemaDataObject.OkklSagRange, OrtoVisitationSchemaDataObject.RESULT_SAG6_LEFT_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_OKKL_SAG_NOTE, new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklSag3V, new ComboBoxConfig(OrtoVisitationSchemaDataObject.OkklSagRange, OrtoVisitationSchemaDataObject.RESULT_SAG3_LEFT_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_OKKL_SAG_NOTE, new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklVertH, new ComboBoxConfig(OrtoVisitationSchemaDataObject.OkklVertRange, OrtoVisitationSchemaDataObject.RESULT_OKKL_VERT_RIGHT_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_OKKL_VERT_NOTE));
            PrepareComboBox(ComboBoxOkklVertV, new ComboBoxConfig(OrtoVisitationSchemaDataObject.OkklVertRange, OrtoVisitationSchemaDataObject.RESULT_OKKL_VERT_LEFT_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_OKKL_VERT_NOTE));
            PrepareComboBox(ComboBoxLip, new ComboBoxConfig(OrtoVisitationSchemaDataObject.LipRange, OrtoVisitationSchemaDataObject.RESULT_LIP_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_LIP_NOTE));
            PrepareComboBox(ComboBoxVerticalInsicivRelation, new ComboBoxConfig(OrtoVisitationSchemaDataObject.VerticalIncisivRange, OrtoVisitationSchemaDataObject.RESULT_VERTICALINCISIV_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_VERTICALINCISIV_NOTE));
            PrepareComboBox(ComboBoxLeading, new ComboBoxConfig(OrtoVisitationSchemaDataObject.LeadingRange, OrtoVisitationSchemaDataObject.RESULT_LEADING_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_LEADING_NOTE));
            PrepareComboBox(ComboBoxTMJ, new ComboBoxConfig(OrtoVisitationSchemaDataObject.TMJRange, OrtoVisitationSchemaDataObject.RESULT_TMJ_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_TMJ_NOTE));
            PrepareComboBox(ComboBoxTongueFunction, new ComboBoxConfig(OrtoVisitationSchemaDataObject.TongueFunctionRange, OrtoVisitationSchemaDataObject.RESULT_TONGUE_FUNCTION_NOTE, OrtoVisitationSchemaDataObject.OUTCOME_TONGUE_FUNCTION_NOTE));
            // Bound through DataSource with ClassId as the value and no config in Tag, so these
            // two are read with SelectedValue, never with ChoiceOf.
            InitComboBox(ComboBoxProfile, OrtoVisitationSchemaDataObject.ProfileRange);
            InitComboBox(ComboBoxOrtoStatus, OrtoVisitationSchemaDataObject.OrtoStatusRange);
            // Overrides the editable DropDown style that NewComboBox sets, so no free text can be
            // typed into these two.
            ComboBoxProfile.DropDownStyle = ComboBoxOrtoStatus.DropDownStyle = ComboBoxStyle.DropDownList;

            // Adds the symbol objects themselves, so CheckedItems later yields them back
            // unchanged.
            foreach (JournalSymbolObject risk in OrtoVisitationSchemaDataObject.RiskEvaluationRange)
            {
                CheckedListBoxRisikovurdering.Items.Add(risk);
            }
            CheckedListBoxRisikovurdering.DisplayMember = "Term";
        }

        /// <summary>
        /// The config goes into Tag before the config fills the box, and ChoiceOf relies on that
        /// Tag.
        /// </summary>
        private static void PrepareComboBox(PrireRel.Controls.ComboBox comboBox, ComboBoxConfig config)
        {
            comboBox.Tag = config;
            config.populate(comboBox);
        }

        /// <summary>
        /// After binding, SelectedValue is the chosen symbol's ClassId and the shown text is its
        /// Term.
        /// </summary>
        private static void InitComboBox(PrireRel.Controls.ComboBox comboBox, JournalSymbolObject[] symbols)
        {
            comboBox.DataSource = symbols;
            comboBox.DisplayMember = "Term";
            comboBox.ValueMember = "ClassId";
        }

        /// <summary>
        /// Shows the object's values. A value the object does not have leaves its input as it is.
        /// </summary>
        public void FillGUI(OrtoVisitationSchemaDataObject obj)
        {
            SetText(TextBoxDentitionD, obj.DentitionDistal);
            SetText(TextBoxDentitionM, obj.DentitionMessial);
            SetText(TextBoxDentitionAfvigelser, obj.DentitionAbnormalities);
            SetText(TextBoxAplasi, obj.Aplasi);
            SetChoice(ComboBoxAgenesi, obj.Agenesi);
            SetChoice(ComboBoxEctopi, obj.Ectopi);
            SetText(TextBoxInv, obj.Inverted);

            SetChoice(ComboBoxOkklSag6H, obj.OkklSag6Right);
            SetChoice(ComboBoxOkklSag3H, obj.OkklSag3Right);
            SetChoice(ComboBoxOkklVertH, obj.OkklVertRight);
            // Check boxes are always overwritten, unlike text, which SetText leaves alone when the
            // value is null.
            CheckBoxKBH.Checked = obj.CrossbiteRight;
            SetText(TextBoxKBH, obj.CrossbiteRightNote);
            CheckBoxSBH.Checked = obj.ScissorbiteRight;
            SetText(TextBoxSBH, obj.ScissorbiteRightNote);
            SetNumber(TextBoxHOB1P, obj.HorizontalOverbite1Plus);
            SetNumber(TextBoxHOBP1, obj.HorizontalOverbitePlus1);
            SetNumber(TextBoxVOB1P, obj.VerticalOverbite1Plus);
            SetNumber(TextBoxVOBP1, obj.VerticalOverbitePlus1);
            // Clamped to the numeric input's range, so an out-of-range saved value is shown at the
            // nearest limit.
            SetCenterline(NumericCenterlineUpRight, obj.CenterlineUpperjawRight);
            SetCenterline(NumericCenterlineUpLeft, obj.CenterlineUpperjawLeft);
            SetCenterline(NumericCenterlineLowRight, obj.CenterlineLowerjawRight);
            SetCenterline(NumericCenterlineLowLeft, obj.CenterlineLowerjawLeft);
            SetChoice(ComboBoxOkklSag6V, obj.OkklSag6Left);
            SetChoice(ComboBoxOkklSag3V, obj.OkklSag3Left);
            SetChoice(ComboBoxOkklVertV, obj.OkklVertLeft);
            CheckBoxKBV.Checked = obj.CrossbiteLeft;
            SetText(TextBoxKBV, obj.CrossbiteLeftNote);
            CheckBoxSBV.Checked = obj.ScissorbiteLeft;
            SetText(TextBoxSBV, obj.ScissorbiteLeftNote);
            SetText(TextBoxOkklNotes, obj.OkklNotes);

            SetText(TextBoxDiastema, obj.Diastema);
            SetText(TextBoxSpacingOKRight, obj.SpacingRightUpperjaw);
            SetText(TextBoxSpacingOKIncisives, obj.SpacingIncisivesUpperjaw);
            SetText(TextBoxSpacingOKLeft, obj.SpacingLeftUpperjaw);
            SetText(TextBoxSpacingUKRight, obj.SpacingRightLowerjaw);
            SetText(TextBoxSpacingUKIncisives, obj.SpacingIncisivesLowerjaw);
            SetText(TextBoxSpacingUKLeft, obj.SpacingLeftLowerjaw);
            SetText(TextBoxSpacingNotes, obj.SpacingNotes);

            // A null profile leaves the current selection as it is.
            if (obj.Profile != null)
            {
                ComboBoxProfile.SelectedValue = obj.Profile;
            }
            SetChoice(ComboBoxVerticalInsicivRelation, obj.VerticalInsicivRelation);
            SetChoice(ComboBoxTMJ, obj.TMJ);
            SetChoice(ComboBoxLip, obj.Lip);
            SetChoice(ComboBoxLeading, obj.Leading);
            SetChoice(ComboBoxTongueFunction, obj.TongueFunction);
            SetText(TextBoxHabitsSinking, obj.HabitsSinking);

            SetText(TextBoxMundHygiejne, obj.MouthHygiene);
            SetText(TextBoxTrauma, obj.Trauma);
            SetText(TextBoxErosions, obj.Erosions);
            // Every item is set checked or unchecked, so checks from an earlier fill are cleared.
            // ClassIds are compared as strings, so an entry matches even when it is a different
            // instance. For example, if the list holds A, B and C and the object holds only B,
            // only B ends up checked. Null entries are skipped.
            for (int i = 0; i < CheckedListBoxRisikovurdering.Items.Count; i++)
            {
                string classId = ((JournalSymbolObject)CheckedListBoxRisikovurdering.Items[i]).ClassId.ToString();
                bool chosen = false;
                foreach (JournalSymbolObject risk in obj.RiskEvaluation)
                {
                    if (risk != null && risk.ClassId.ToString() == classId)
                    {
                        chosen = true;
                    }
                }
                CheckedListBoxRisikovurdering.SetItemChecked(i, chosen);
            }
            SetText(TextBoxRiskOther, obj.RiskEvaluationOther);
            SetText(TextBoxRiskNote, obj.RiskEvaluationNote);

            // As with the profile, a null status keeps the current selection.
            if (obj.OrtoStatus != null)
            {
                ComboBoxOrtoStatus.SelectedValue = obj.OrtoStatus;
            }
            SetText(TextBoxNewVisitation, obj.NewVisitation);
        }

        /// <summary>
        /// Copies the inputs into the object and returns it. A measurement that is not a number is
        /// left empty.
        /// </summary>
        public OrtoVisitationSchemaDataObject FillDataObject(OrtoVisitationSchemaDataObject obj)
        {
            // Writes into the given instance and returns that same instance; text fields are
            // copied as shown, including empty strings.
            obj.DentitionDistal = TextBoxDentitionD.Text;
            obj.DentitionMessial = TextBoxDentitionM.Text;
            obj.DentitionAbnormalities = TextBoxDentitionAfvigelser.Text;
            obj.Aplasi = TextBoxAplasi.Text;
            obj.Agenesi = ChoiceOf(ComboBoxAgenesi);
            obj.Ectopi = ChoiceOf(ComboBoxEctopi);
            obj.Inverted = TextBoxInv.Text;

            obj.OkklSag6Right = ChoiceOf(ComboBoxOkklSag6H);
            obj.OkklSag3Right = ChoiceOf(ComboBoxOkklSag3H);
            obj.OkklVertRight = ChoiceOf(ComboBoxOkklVertH);
            obj.CrossbiteRight = CheckBoxKBH.Checked;
            obj.CrossbiteRightNote = TextBoxKBH.Text;
            obj.ScissorbiteRight = CheckBoxSBH.Checked;
            obj.ScissorbiteRightNote = TextBoxSBH.Text;
            // Text that does not parse becomes null. For example, "1,5" gives 1.5 under a culture
            // with a decimal comma, but null under en-US, because NumberStyles.Float does not
            // allow group separators.
            obj.HorizontalOverbite1Plus = NumberOf(TextBoxHOB1P);
            obj.HorizontalOverbitePlus1 = NumberOf(TextBoxHOBP1);
            obj.VerticalOverbite1Plus = NumberOf(TextBoxVOB1P);
            obj.VerticalOverbitePlus1 = NumberOf(TextBoxVOBP1);
            // The decimal-to-int cast drops any fraction toward zero.
            obj.CenterlineUpperjawRight = (int)NumericCenterlineUpRight.Value;
            obj.CenterlineUpperjawLeft = (int)NumericCenterlineUpLeft.Value;
            obj.CenterlineLowerjawRight = (int)NumericCenterlineLowRight.Value;
            obj.CenterlineLowerjawLeft = (int)NumericCenterlineLowLeft.Value;
            obj.OkklSag6Left = ChoiceOf(ComboBoxOkklSag6V);
            obj.OkklSag3Left = ChoiceOf(ComboBoxOkklSag3V);
            obj.OkklVertLeft = ChoiceOf(ComboBoxOkklVertV);
            obj.CrossbiteLeft = CheckBoxKBV.Checked;
            obj.CrossbiteLeftNote = TextBoxKBV.Text;
            obj.ScissorbiteLeft = CheckBoxSBV.Checked;
            obj.ScissorbiteLeftNote = TextBoxSBV.Text;
            obj.OkklNotes = TextBoxOkklNotes.Text;

            obj.Diastema = TextBoxDiastema.Text;
            obj.SpacingRightUpperjaw = TextBoxSpacingOKRight.Text;
            obj.SpacingIncisivesUpperjaw = TextBoxSpacingOKIncisives.Text;
            obj.SpacingLeftUpperjaw = TextBoxSpacingOKLeft.Text;
            obj.SpacingRightLowerjaw = TextBoxSpacingUKRight.Text;
            obj.SpacingIncisivesLowerjaw = TextBoxSpacingUKIncisives.Text;
            obj.SpacingLeftLowerjaw = TextBoxSpacingUKLeft.Text;
            obj.SpacingNotes = TextBoxSpacingNotes.Text;

            // Stored as the ClassId's string form, or null when nothing is selected.
            obj.Profile = ComboBoxProfile.SelectedValue != null ? ComboBoxProfile.SelectedValue.ToString() : null;
            obj.VerticalInsicivRelation = ChoiceOf(ComboBoxVerticalInsicivRelation);
            obj.TMJ = ChoiceOf(ComboBoxTMJ);
            obj.Lip = ChoiceOf(ComboBoxLip);
            obj.Leading = ChoiceOf(ComboBoxLeading);
            obj.TongueFunction = ChoiceOf(ComboBoxTongueFunction);
            obj.HabitsSinking = TextBoxHabitsSinking.Text;

            obj.MouthHygiene = TextBoxMundHygiejne.Text;
            obj.Trauma = TextBoxTrauma.Text;
            obj.Erosions = TextBoxErosions.Text;
            // The ArrayList constructor copies the checked items at this moment, so later checking
            // or unchecking does not change the object's list.
            obj.RiskEvaluation = new ArrayList(CheckedListBoxRisikovurdering.CheckedItems);
            obj.RiskEvaluationOther = TextBoxRiskOther.Text;
            obj.RiskEvaluationNote = TextBoxRiskNote.Text;

            // Read the same way as the profile: the ClassId as a string, or null when nothing is
            // selected.
            obj.OrtoStatus = ComboBoxOrtoStatus.SelectedValue != null ? ComboBoxOrtoStatus.SelectedValue.ToString() : null;
            obj.NewVisitation = TextBoxNewVisitation.Text;
            return obj;
        }

        /// <summary>
        /// Only null is skipped; an empty string still clears the box.
        /// </summary>
        private static void SetText(TextBox textBox, string value)
        {
            if (value != null)
            {
                textBox.Text = value;
            }
        }

        /// <summary>
        /// Formats with the current culture, the same culture NumberOf parses with, so a shown
        /// value reads back unchanged.
        /// </summary>
        private static void SetNumber(TextBox textBox, double? value)
        {
            if (value.HasValue)
            {
                textBox.Text = value.Value.ToString();
            }
        }

        /// <summary>
        /// Setting NumericUpDown.Value outside Minimum..Maximum throws, so the value is clamped
        /// first. For example, 25 becomes 20 and -30 becomes -20.
        /// </summary>
        private static void SetCenterline(NumericUpDown numeric, int value)
        {
            numeric.Value = Math.Max(numeric.Minimum, Math.Min(numeric.Maximum, value));
        }

        /// <summary>
        /// Empty or non-numeric text gives null rather than zero.
        /// </summary>
        private static double? NumberOf(TextBox textBox)
        {
            double value;
            if (double.TryParse(textBox.Text, NumberStyles.Float, CultureInfo.CurrentCulture, out value))
            {
                return value;
            }
            return null;
        }

        /// <summary>
        /// A saved note is shown as typed text; otherwise the saved term is chosen in the list.
        /// </summary>
        private static void SetChoice(PrireRel.Controls.ComboBox comboBox, OrtoVisitationKlassEventSpace choice)
        {
            // A null choice leaves the box as it is.
            if (choice == null)
            {
                return;
            }
            if (choice.HasNote)
            {
                // The box is editable, so the saved note appears as typed text.
                comboBox.Text = choice.CustomNote;
            }
            else
            {
                // The index is looked up in a copy of the box's items.
                comboBox.SelectedIndex = choice.IndexValueOfTerm(new ArrayList(comboBox.Items));
            }
        }

        /// <summary>
        /// The chosen term as a classification, or null when nothing is chosen. Text typed for the
        /// note entry goes along as the note.
        /// </summary>
        private static OrtoVisitationKlassEventSpace ChoiceOf(PrireRel.Controls.ComboBox comboBox)
        {
            // Tag must hold a ComboBoxConfig set by PrepareComboBox; the profile and status boxes
            // have none.
            ComboBoxConfig config = (ComboBoxConfig)comboBox.Tag;
            // The config turns the shown text into a position in its pick list; a negative
            // position means nothing matched.
            int idx = config.Text2Idx(comboBox.Text);
            if (idx < 0)
            {
                return null;
            }
            string classId = config.PickList[idx].ClassId.ToString();
            // Only the configured note entry carries the note class ids and the typed text; every
            // other entry becomes a bare class id.
            if (config.HasNote && idx == config.NoteIdx)
            {
                return new OrtoVisitationKlassEventSpace(classId, config.NoteKlassId, config.NoteInPickListClassId, comboBox.Text);
            }
            return new OrtoVisitationKlassEventSpace(classId);
        }

        /// <summary>
        /// Disables the inputs; the journal panels stay as they are.
        /// </summary>
        public void SetAsViewOnly()
        {
            // Only the direct children of each container are disabled; controls nested deeper
            // follow their disabled parent. Controls added to these containers after the call are
            // not affected.
            foreach (Control container in new Control[] { panelDentition, GroupBox2, GroupBox3, GroupBox4, GroupBox6, GroupBox7, panelParserDiagnose })
            {
                foreach (Control c in container.Controls)
                {
                    c.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Shared by the watcher's ContentChanged and every NumericUpDown's ValueChanged. It
        /// re-raises the event with this control as the sender, so listeners see one source. A
        /// centerline value changed during FillGUI raises it too.
        /// </summary>
        private void OnControlChanged(object sender, EventArgs e)
        {
            if (ControlChanged != null)
            {
                ControlChanged(this, e);
            }
        }

        #region layout

        /// <summary>
        /// The label is drawn 3 pixels lower so its text lines up with an input placed at the same
        /// y.
        /// </summary>
        private static Label NewLabel(Control parent, string text, int x, int y, int width)
        {
            Label label = new Label();
            label.Text = text;
            label.Location = new Point(x, y + 3);
            label.Size = new Size(width, 18);
            parent.Controls.Add(label);
            return label;
        }

        /// <summary>
        /// Registers the box with guiWatcher1, so the watcher must exist before this is called.
        /// </summary>
        private PrireRel.Controls.TextBox NewTextBox(Control parent, string name, int x, int y, int width)
        {
            PrireRel.Controls.TextBox textBox = new PrireRel.Controls.TextBox();
            textBox.Name = name;
            textBox.Location = new Point(x, y);
            textBox.Size = new Size(width, 20);
            parent.Controls.Add(textBox);
            guiWatcher1.SetNotifyOnChange(textBox, true);
            return textBox;
        }

        /// <summary>
        /// Registers the box with guiWatcher1, which must therefore exist first.
        /// </summary>
        private PrireRel.Controls.ComboBox NewComboBox(Control parent, string name, int x, int y, int width)
        {
            PrireRel.Controls.ComboBox comboBox = new PrireRel.Controls.ComboBox();
            comboBox.Name = name;
            comboBox.Location = new Point(x, y);
            comboBox.Size = new Size(width, 21);
            // Editable, so a note can be typed for a choice's note entry and is watched as typed.
            comboBox.DropDownStyle = ComboBoxStyle.DropDown;
            parent.Controls.Add(comboBox);
            guiWatcher1.SetNotifyOnChange(comboBox, true);
            return comboBox;
        }

        /// <summary>
        /// Registers the box with guiWatcher1 like the other inputs.
        /// </summary>
        private CheckBox NewCheckBox(Control parent, string name, string text, int x, int y, int width)
        {
            CheckBox checkBox = new CheckBox();
            checkBox.Name = name;
            checkBox.Text = text;
            checkBox.Location = new Point(x, y);
            checkBox.Size = new Size(width, 20);
            parent.Controls.Add(checkBox);
            guiWatcher1.SetNotifyOnChange(checkBox, true);
            return checkBox;
        }

        /// <summary>
        /// These inputs are not registered with the watcher; their ValueChanged goes straight to
        /// OnControlChanged. SetCenterline clamps to the -20..20 range set here.
        /// </summary>
        private NumericUpDown NewNumeric(Control parent, string name, int x, int y)
        {
            NumericUpDown numeric = new NumericUpDown();
            numeric.Name = name;
            numeric.Location = new Point(x, y);
            numeric.Size = new Size(60, 20);
            numeric.Minimum = -20;
            numeric.Maximum = 20;
            numeric.ValueChanged += new EventHandler(OnControlChanged);
            parent.Controls.Add(numeric);
            return numeric;
        }

        /// <summary>
        /// Buttons are not watched, since clicking them changes no content.
        /// </summary>
        private static PrireRel.Controls.Button NewButton(Control parent, string name, string text, int x, int y, int width)
        {
            PrireRel.Controls.Button button = new PrireRel.Controls.Button();
            button.Name = name;
            button.Text = text;
            button.Location = new Point(x, y);
            button.Size = new Size(width, 20);
            parent.Controls.Add(button);
            return button;
        }

        /// <summary>
        /// Unlike the other helpers, this does not add the group to a parent; InitializeComponent
        /// adds all blocks together at the end.
        /// </summary>
        private static GroupBox NewGroup(string name, string text, int y, int height)
        {
            GroupBox group = new GroupBox();
            group.Name = name;
            group.Text = text;
            group.Location = new Point(4, y);
            group.Size = new Size(900, height);
            return group;
        }

        /// <summary>
        /// Also left for InitializeComponent to add to the control.
        /// </summary>
        private static PrireRel.Controls.Panel NewViewPort(string name, int y, int height)
        {
            PrireRel.Controls.Panel panel = new PrireRel.Controls.Panel();
            panel.Name = name;
            panel.Location = new Point(4, y);
            panel.Size = new Size(900, height);
            panel.BorderStyle = BorderStyle.FixedSingle;
            return panel;
        }

        /// <summary>
        /// Creates the watcher before any input so the helpers can register with it. It then stacks
        /// nine blocks down the page at fixed y positions: 4, 112, 236, 470, 584, 698, 852, 934 and
        /// 1058. The last block ends at 1058 + 300 = 1358, well past the 600-pixel height, so
        /// AutoScroll is turned on. The two button handlers raise their events only when they have
        /// listeners.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            guiWatcher1 = new PrireRel.Controls.GUIWatcher(components);
            guiWatcher1.ContentChanged += new EventHandler(OnControlChanged);
            SuspendLayout();

            panelDentition = new Panel();
            panelDentition.Name = "panelDentition";
            panelDentition.Location = new Point(4, 4);
            panelDentition.Size = new Size(900, 104);
            Label5 = NewLabel(panelDentition, "Dentition d", 4, 4, 110);
            TextBoxDentitionD = NewTextBox(panelDentition, "TextBoxDentitionD", 120, 4, 150);
            Label6 = NewLabel(panelDentition, "Dentition m", 290, 4, 110);
            TextBoxDentitionM = NewTextBox(panelDentition, "TextBoxDentitionM", 406, 4, 150);
            Label8 = NewLabel(panelDentition, "Afvigelser", 576, 4, 90);
            TextBoxDentitionAfvigelser = NewTextBox(panelDentition, "TextBoxDentitionAfvigelser", 670, 4, 226);
            Label7 = NewLabel(panelDentition, "Agenesi", 4, 30, 110);
            ComboBoxAgenesi = NewComboBox(panelDentition, "ComboBoxAgenesi", 120, 30, 150);
            Label31 = NewLabel(panelDentition, "Aplasi", 290, 30, 110);
            TextBoxAplasi = NewTextBox(panelDentition, "TextBoxAplasi", 406, 30, 490);
            Label10 = NewLabel(panelDentition, "Ektopi", 4, 56, 110);
            ComboBoxEctopi = NewComboBox(panelDentition, "ComboBoxEctopi", 120, 56, 150);
            Label11 = NewLabel(panelDentition, "Invertering", 290, 56, 110);
            TextBoxInv = NewTextBox(panelDentition, "TextBoxInv", 406, 56, 490);

            panelViewDiagnose = NewViewPort("panelViewDiagnose", 112, 120);

            GroupBox2 = NewGroup("GroupBox2", "Okklusion", 236, 230);
            NewLabel(GroupBox2, "Højre", 120, 18, 200);
            NewLabel(GroupBox2, "Venstre", 520, 18, 200);
            NewLabel(GroupBox2, "Sagittalt 6", 8, 42, 110);
            ComboBoxOkklSag6H = NewComboBox(GroupBox2, "ComboBoxOkklSag6H", 120, 42, 200);
            ComboBoxOkklSag6V = NewComboBox(GroupBox2, "ComboBoxOkklSag6V", 520, 42, 200);
            NewLabel(GroupBox2, "Sagittalt 3", 8, 66, 110);
            ComboBoxOkklSag3H = NewComboBox(GroupBox2, "ComboBoxOkklSag3H", 120, 66, 200);
            ComboBoxOkklSag3V = NewComboBox(GroupBox2, "ComboBoxOkklSag3V", 520, 66, 200);
            NewLabel(GroupBox2, "Vertikalt", 8, 90, 110);
            ComboBoxOkklVertH = NewComboBox(GroupBox2, "ComboBoxOkklVertH", 120, 90, 200);
            ComboBoxOkklVertV = NewComboBox(GroupBox2, "ComboBoxOkklVertV", 520, 90, 200);
            CheckBoxKBH = NewCheckBox(GroupBox2, "CheckBoxKBH", "Krydsbid", 8, 114, 110);
            TextBoxKBH = NewTextBox(GroupBox2, "TextBoxKBH", 120, 114, 200);
            CheckBoxKBV = NewCheckBox(GroupBox2, "CheckBoxKBV", "Krydsbid", 408, 114, 110);
            TextBoxKBV = NewTextBox(GroupBox2, "TextBoxKBV", 520, 114, 200);
            CheckBoxSBH = NewCheckBox(GroupBox2, "CheckBoxSBH", "Saksebid", 8, 138, 110);
            TextBoxSBH = NewTextBox(GroupBox2, "TextBoxSBH", 120, 138, 200);
            CheckBoxSBV = NewCheckBox(GroupBox2, "CheckBoxSBV", "Saksebid", 408, 138, 110);
            TextBoxSBV = NewTextBox(GroupBox2, "TextBoxSBV", 520, 138, 200);
            NewLabel(GroupBox2, "H.O. 1+ / +1", 8, 162, 110);
            TextBoxHOB1P = NewTextBox(GroupBox2, "TextBoxHOB1P", 120, 162, 60);
            TextBoxHOBP1 = NewTextBox(GroupBox2, "TextBoxHOBP1", 190, 162, 60);
            NewLabel(GroupBox2, "V.O. 1+ / +1", 408, 162, 110);
            TextBoxVOB1P = NewTextBox(GroupBox2, "TextBoxVOB1P", 520, 162, 60);
            TextBoxVOBP1 = NewTextBox(GroupBox2, "TextBoxVOBP1", 590, 162, 60);
            NewLabel(GroupBox2, "Midtlinie OK h/v", 8, 186, 110);
            NumericCenterlineUpRight = NewNumeric(GroupBox2, "NumericCenterlineUpRight", 120, 186);
            NumericCenterlineUpLeft = NewNumeric(GroupBox2, "NumericCenterlineUpLeft", 190, 186);
            NewLabel(GroupBox2, "Midtlinie UK h/v", 408, 186, 110);
            NumericCenterlineLowRight = NewNumeric(GroupBox2, "NumericCenterlineLowRight", 520, 186);
            NumericCenterlineLowLeft = NewNumeric(GroupBox2, "NumericCenterlineLowLeft", 590, 186);
            NewLabel(GroupBox2, "Note", 670, 186, 40);
            TextBoxOkklNotes = NewTextBox(GroupBox2, "TextBoxOkklNotes", 712, 186, 180);

            GroupBox3 = NewGroup("GroupBox3", "Pladsforhold", 470, 110);
            NewLabel(GroupBox3, "Højre", 120, 18, 150);
            NewLabel(GroupBox3, "Incisiver", 280, 18, 150);
            NewLabel(GroupBox3, "Venstre", 440, 18, 150);
            NewLabel(GroupBox3, "OK", 8, 40, 110);
            TextBoxSpacingOKRight = NewTextBox(GroupBox3, "TextBoxSpacingOKRight", 120, 40, 150);
            TextBoxSpacingOKIncisives = NewTextBox(GroupBox3, "TextBoxSpacingOKIncisives", 280, 40, 150);
            TextBoxSpacingOKLeft = NewTextBox(GroupBox3, "TextBoxSpacingOKLeft", 440, 40, 150);
            NewLabel(GroupBox3, "Diastema", 610, 40, 70);
            TextBoxDiastema = NewTextBox(GroupBox3, "TextBoxDiastema", 690, 40, 200);
            NewLabel(GroupBox3, "UK", 8, 64, 110);
            TextBoxSpacingUKRight = NewTextBox(GroupBox3, "TextBoxSpacingUKRight", 120, 64, 150);
            TextBoxSpacingUKIncisives = NewTextBox(GroupBox3, "TextBoxSpacingUKIncisives", 280, 64, 150);
            TextBoxSpacingUKLeft = NewTextBox(GroupBox3, "TextBoxSpacingUKLeft", 440, 64, 150);
            NewLabel(GroupBox3, "Note", 610, 64, 70);
            TextBoxSpacingNotes = NewTextBox(GroupBox3, "TextBoxSpacingNotes", 690, 64, 200);

            GroupBox4 = NewGroup("GroupBox4", "Funktion", 584, 110);
            NewLabel(GroupBox4, "Profil", 8, 18, 110);
            ComboBoxProfile = NewComboBox(GroupBox4, "ComboBoxProfile", 120, 18, 160);
            NewLabel(GroupBox4, "Vert. incisivrel.", 300, 18, 110);
            ComboBoxVerticalInsicivRelation = NewComboBox(GroupBox4, "ComboBoxVerticalInsicivRelation", 412, 18, 160);
            NewLabel(GroupBox4, "Kæbeled", 592, 18, 110);
            ComboBoxTMJ = NewComboBox(GroupBox4, "ComboBoxTMJ", 704, 18, 186);
            NewLabel(GroupBox4, "Læber", 8, 44, 110);
            ComboBoxLip = NewComboBox(GroupBox4, "ComboBoxLip", 120, 44, 160);
            NewLabel(GroupBox4, "Føring", 300, 44, 110);
            ComboBoxLeading = NewComboBox(GroupBox4, "ComboBoxLeading", 412, 44, 160);
            NewLabel(GroupBox4, "Tungefunktion", 592, 44, 110);
            ComboBoxTongueFunction = NewComboBox(GroupBox4, "ComboBoxTongueFunction", 704, 44, 186);
            NewLabel(GroupBox4, "Vaner, synkning", 8, 72, 110);
            TextBoxHabitsSinking = NewTextBox(GroupBox4, "TextBoxHabitsSinking", 120, 72, 770);

            GroupBox6 = NewGroup("GroupBox6", "Risikovurdering", 698, 150);
            CheckedListBoxRisikovurdering = new CheckedListBox();
            CheckedListBoxRisikovurdering.Name = "CheckedListBoxRisikovurdering";
            CheckedListBoxRisikovurdering.CheckOnClick = true;
            CheckedListBoxRisikovurdering.IntegralHeight = false;
            CheckedListBoxRisikovurdering.Location = new Point(8, 18);
            CheckedListBoxRisikovurdering.Size = new Size(300, 124);
            guiWatcher1.SetNotifyOnChange(CheckedListBoxRisikovurdering, true);
            GroupBox6.Controls.Add(CheckedListBoxRisikovurdering);
            NewLabel(GroupBox6, "Andet", 320, 18, 100);
            TextBoxRiskOther = NewTextBox(GroupBox6, "TextBoxRiskOther", 424, 18, 466);
            NewLabel(GroupBox6, "Note", 320, 42, 100);
            TextBoxRiskNote = NewTextBox(GroupBox6, "TextBoxRiskNote", 424, 42, 466);
            NewLabel(GroupBox6, "Mundhygiejne", 320, 66, 100);
            TextBoxMundHygiejne = NewTextBox(GroupBox6, "TextBoxMundHygiejne", 424, 66, 466);
            NewLabel(GroupBox6, "Traume", 320, 90, 100);
            TextBoxTrauma = NewTextBox(GroupBox6, "TextBoxTrauma", 424, 90, 466);
            NewLabel(GroupBox6, "Erosioner", 320, 114, 100);
            TextBoxErosions = NewTextBox(GroupBox6, "TextBoxErosions", 424, 114, 300);
            buttonRefreshFromContinuation = NewButton(GroupBox6, "buttonRefreshFromContinuation", "&Hent fra journal", 740, 114, 150);
            buttonRefreshFromContinuation.Click += delegate(object sender, EventArgs e)
            {
                if (RefreshSchemaFromContinuation != null)
                {
                    RefreshSchemaFromContinuation(this, e);
                }
            };

            GroupBox7 = NewGroup("GroupBox7", "Status", 852, 78);
            NewLabel(GroupBox7, "Ortostatus", 8, 18, 110);
            ComboBoxOrtoStatus = NewComboBox(GroupBox7, "ComboBoxOrtoStatus", 120, 18, 300);
            buttonSendNemSMS = NewButton(GroupBox7, "buttonSendNemSMS", "Send &NemSMS", 740, 18, 150);
            NewLabel(GroupBox7, "Ny visitation", 8, 46, 110);
            TextBoxNewVisitation = NewTextBox(GroupBox7, "TextBoxNewVisitation", 120, 46, 600);
            buttonNewVisitation = NewButton(GroupBox7, "buttonNewVisitation", "Ny &visitation", 740, 46, 150);
            buttonNewVisitation.Click += delegate(object sender, EventArgs e)
            {
                if (NewOrtoVisitationBooking != null)
                {
                    NewOrtoVisitationBooking(this, e);
                }
            };

            panelParserDiagnose = NewViewPort("panelParserDiagnose", 934, 120);
            panelKontinuation = NewViewPort("panelKontinuation", 1058, 300);

            Controls.AddRange(new Control[] { panelDentition, panelViewDiagnose, GroupBox2, GroupBox3, GroupBox4, GroupBox6, GroupBox7, panelParserDiagnose, panelKontinuation });
            AutoScroll = true;
            Name = "ctrlOrtoVisitationSchema";
            Size = new Size(920, 600);
            ResumeLayout(false);
        }

        #endregion

        /// <summary>
        /// Disposes the components container, and with it the watcher; base.Dispose disposes the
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
