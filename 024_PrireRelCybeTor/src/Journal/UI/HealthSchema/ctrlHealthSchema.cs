/*
 * Lays out the health schema form in code and moves answers between it and a
 * HealthSchemaDataObject. InitializeComponent builds each question through AddAnswerRow or
 * AddYesNoRow, which create the controls and record a row object holding lambdas that read and
 * write the matching object property. PopulateObject and FillDataObject walk these row lists, then
 * handle five free text boxes one by one. Ticks reach the host through ControlChanged, and typed
 * text is reported through guiWatcher1.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.BM.Health;

namespace PrireRel.CybeTor.Journal.UI.HealthSchema
{
    /// <summary>
    /// The view of the health schema (M7640): the health questions, each answered yes, no or
    /// don't know with a note; the sucking habits, brushing habits and insurance groups; the
    /// notes; and the panel the UIP loads the journal input (M70) into.
    /// </summary>
    public class ctrlHealthSchema : UserControl
    {
        /// <summary>
        /// Owns guiWatcher1, so Dispose releases the watcher together with it.
        /// </summary>
        private IContainer components;
        internal GroupBox grpQuestions;
        internal GroupBox groupBoxSuttevaner;
        internal GroupBox groupBoxBørstevaner;
        internal GroupBox groupBoxForsikring;
        internal GroupBox grpNotes;
        internal PrireRel.Controls.Panel panelM70;
        internal PrireRel.Controls.GUIWatcher guiWatcher1;
        internal TextBox textBoxDummyHowLong;
        internal TextBox textBoxDummyDippedIn;
        internal TextBox textBoxFingerHowLong;
        internal TextBox textBoxBrushTeeth;
        internal TextBox textBoxNotes;

        /// <summary>
        /// Raised when an answer is ticked; typed text is reported by guiWatcher1.
        /// </summary>
        public event EventHandler ControlChanged;

        /// <summary>
        /// Filled once by InitializeComponent in on-screen order; PopulateObject and FillDataObject
        /// only touch questions listed here, so a question laid out without a row is neither shown
        /// nor saved.
        /// </summary>
        private readonly List<AnswerRow> answerRows = new List<AnswerRow>();
        private readonly List<YesNoRow> yesNoRows = new List<YesNoRow>();

        public ctrlHealthSchema()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Shows the answers of the object. Unanswered questions show no tick and empty notes.
        /// </summary>
        public void PopulateObject(HealthSchemaDataObject obj)
        {
            // Setting a tick here fires Answer_CheckedChanged, so showing an object with answers
            // raises ControlChanged once for each button that becomes ticked.
            foreach (AnswerRow row in answerRows)
            {
                row.Show(obj);
            }
            foreach (YesNoRow row in yesNoRows)
            {
                row.Show(obj);
            }
            // A null text is shown as empty, which FillDataObject turns back into null.
            textBoxDummyHowLong.Text = obj.DummyHowLong ?? "";
            textBoxDummyDippedIn.Text = obj.DummyDippedIn ?? "";
            textBoxFingerHowLong.Text = obj.SucksFingerHowLong ?? "";
            textBoxBrushTeeth.Text = obj.BrustTeeth ?? "";
            textBoxNotes.Text = obj.Notes ?? "";
        }

        /// <summary>
        /// Copies the answers into the object. An empty text is left null, so it is not saved.
        /// </summary>
        public void FillDataObject(HealthSchemaDataObject obj)
        {
            foreach (AnswerRow row in answerRows)
            {
                row.Fill(obj);
            }
            foreach (YesNoRow row in yesNoRows)
            {
                row.Fill(obj);
            }
            // The five free texts sit outside the row lists and are copied one by one.
            obj.DummyHowLong = TextOrNull(textBoxDummyHowLong);
            obj.DummyDippedIn = TextOrNull(textBoxDummyDippedIn);
            obj.SucksFingerHowLong = TextOrNull(textBoxFingerHowLong);
            obj.BrustTeeth = TextOrNull(textBoxBrushTeeth);
            obj.Notes = TextOrNull(textBoxNotes);
        }

        /// <summary>
        /// Example: an empty box gives null, while a box holding a single space keeps " " and is
        /// saved.
        /// </summary>
        private static string TextOrNull(TextBox textBox)
        {
            return textBox.Text.Length > 0 ? textBox.Text : null;
        }

        private void Answer_CheckedChanged(object sender, EventArgs e)
        {
            // Only the newly ticked button reports, not the one that lost its tick.
            if (((RadioButton)sender).Checked && ControlChanged != null)
            {
                ControlChanged(this, e);
            }
        }

        /// <summary>
        /// Every button shares one handler; which buttons exclude each other depends only on the
        /// parent, so all buttons of one question must go into the same container.
        /// </summary>
        private RadioButton AddRadio(Control parent, string text, int x, int y, int width)
        {
            RadioButton radio = new RadioButton();
            radio.Text = text;
            radio.Location = new Point(x, y);
            radio.Size = new Size(width, 20);
            radio.CheckedChanged += new EventHandler(Answer_CheckedChanged);
            parent.Controls.Add(radio);
            return radio;
        }

        private static void AddLabel(Control parent, string text, int x, int y, int width)
        {
            Label label = new Label();
            label.Text = text;
            label.Location = new Point(x, y + 3);
            label.Size = new Size(width, 18);
            parent.Controls.Add(label);
        }

        /// <summary>
        /// Text changes are reported through guiWatcher1 instead of ControlChanged; guiWatcher1
        /// must exist before this runs, which is why InitializeComponent creates it first.
        /// </summary>
        private TextBox AddTextBox(Control parent, int x, int y, int width)
        {
            TextBox textBox = new TextBox();
            textBox.Location = new Point(x, y);
            textBox.Size = new Size(width, 20);
            parent.Controls.Add(textBox);
            guiWatcher1.SetNotifyOnChange(textBox, true);
            return textBox;
        }

        /// <summary>
        /// One health question: yes, no and don't know on one row (each row its own panel, so the
        /// rows tick independently) and a note.
        /// </summary>
        private void AddAnswerRow(int y, string question, Func<HealthSchemaDataObject, HealthAnswer> getAnswer, Action<HealthSchemaDataObject, HealthAnswer> setAnswer,
            Func<HealthSchemaDataObject, string> getNote, Action<HealthSchemaDataObject, string> setNote)
        {
            AnswerRow row = new AnswerRow();
            Panel panel = new Panel();
            panel.Location = new Point(8, y);
            panel.Size = new Size(840, 22);
            AddLabel(panel, question, 0, 0, 300);
            row.Yes = AddRadio(panel, "Ja", 305, 0, 45);
            row.No = AddRadio(panel, "Nej", 355, 0, 50);
            row.DontKnow = AddRadio(panel, "Ved ikke", 410, 0, 75);
            row.Note = AddTextBox(panel, 490, 0, 345);
            // The accessors tie the row to one answer and note property pair, so Show and Fill
            // work the same for every question.
            row.GetAnswer = getAnswer;
            row.SetAnswer = setAnswer;
            row.GetNote = getNote;
            row.SetNote = setNote;
            grpQuestions.Controls.Add(panel);
            answerRows.Add(row);
        }

        /// <summary>
        /// One yes/no question; no tick is an unanswered question.
        /// </summary>
        private void AddYesNoRow(Control parent, int y, string question, Func<HealthSchemaDataObject, bool?> getAnswer, Action<HealthSchemaDataObject, bool?> setAnswer)
        {
            YesNoRow row = new YesNoRow();
            Panel panel = new Panel();
            panel.Location = new Point(8, y);
            panel.Size = new Size(400, 22);
            AddLabel(panel, question, 0, 0, 250);
            row.Yes = AddRadio(panel, "Ja", 255, 0, 45);
            row.No = AddRadio(panel, "Nej", 305, 0, 50);
            row.GetAnswer = getAnswer;
            row.SetAnswer = setAnswer;
            // The parent is passed in because yes/no rows sit in three different groups.
            parent.Controls.Add(panel);
            yesNoRows.Add(row);
        }

        /// <summary>
        /// Each group is 860 wide at x 4; callers stack them by passing the previous group's Bottom
        /// plus 6.
        /// </summary>
        private static GroupBox Group(string name, string text, int y, int height)
        {
            GroupBox group = new GroupBox();
            group.Name = name;
            group.Text = text;
            group.Location = new Point(4, y);
            group.Size = new Size(860, height);
            return group;
        }

        /// <summary>
        /// Group heights are a 20 top margin, 24 per row and 8 below: 17 questions give 20 + 17 *
        /// 24 + 8 = 436, so grpQuestions ends at 440 and Suttevaner starts at 446 with 10 rows
        /// (seven yes/no, two text lines and the finger row). Adding a row without raising the
        /// count puts the last row outside its group.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            guiWatcher1 = new PrireRel.Controls.GUIWatcher(components);
            SuspendLayout();

            grpQuestions = Group("grpQuestions", "Helbredsoplysninger", 4, 20 + 17 * 24 + 8);
            int y = 20;
            AddAnswerRow(y, "Hjertesygdom", o => o.Heartcondition, (o, v) => o.Heartcondition = v, o => o.HeartconditionNote, (o, v) => o.HeartconditionNote = v);
            AddAnswerRow(y += 24, "Sukkersyge", o => o.Diabetes, (o, v) => o.Diabetes = v, o => o.DiabetesNote, (o, v) => o.DiabetesNote = v);
            AddAnswerRow(y += 24, "Epilepsi", o => o.Epipelsy, (o, v) => o.Epipelsy = v, o => o.EpipelsyNote, (o, v) => o.EpipelsyNote = v);
            AddAnswerRow(y += 24, "Leverbetændelse", o => o.Hepatitis, (o, v) => o.Hepatitis = v, o => o.HepatitisNote, (o, v) => o.HepatitisNote = v);
            AddAnswerRow(y += 24, "Penicillinallergi", o => o.PennicillinIntollerance, (o, v) => o.PennicillinIntollerance = v, o => o.PennicillinIntolleranceNote, (o, v) => o.PennicillinIntolleranceNote = v);
            AddAnswerRow(y += 24, "Allergi", o => o.Allergies, (o, v) => o.Allergies = v, o => o.AllergiesNote, (o, v) => o.AllergiesNote = v);
            AddAnswerRow(y += 24, "Anden overfølsomhed", o => o.OtherAllergies, (o, v) => o.OtherAllergies = v, o => o.OtherAllergiesNote, (o, v) => o.OtherAllergiesNote = v);
            AddAnswerRow(y += 24, "Langvarig blødning", o => o.LongTermBleeding, (o, v) => o.LongTermBleeding = v, o => o.LongTermBleedingNote, (o, v) => o.LongTermBleedingNote = v);
            AddAnswerRow(y += 24, "Strålebehandling af hoved eller hals", o => o.RadioationTreatmentHeadNeck, (o, v) => o.RadioationTreatmentHeadNeck = v, o => o.RadioationTreatmentHeadNeckNote, (o, v) => o.RadioationTreatmentHeadNeckNote = v);
            AddAnswerRow(y += 24, "Skade på hoved eller hals", o => o.TraumaHeadNeck, (o, v) => o.TraumaHeadNeck = v, o => o.TraumaHeadNeckNote, (o, v) => o.TraumaHeadNeckNote = v);
            AddAnswerRow(y += 24, "Alvorlig sygdom", o => o.SeriousIllness, (o, v) => o.SeriousIllness = v, o => o.SeriousIllnessNote, (o, v) => o.SeriousIllnessNote = v);
            AddAnswerRow(y += 24, "Tager medicin", o => o.UsingMedication, (o, v) => o.UsingMedication = v, o => o.UsingMedicationNote, (o, v) => o.UsingMedicationNote = v);
            AddAnswerRow(y += 24, "Disponeret for tandanlægsfejl", o => o.DentalDeficienciesDisposed, (o, v) => o.DentalDeficienciesDisposed = v, o => o.DentalDeficienciesDisposedNote, (o, v) => o.DentalDeficienciesDisposedNote = v);
            AddAnswerRow(y += 24, "Vaccineret", o => o.Vaccination, (o, v) => o.Vaccination = v, o => o.VaccinationNote, (o, v) => o.VaccinationNote = v);
            AddAnswerRow(y += 24, "Problemer med de øvre luftveje", o => o.UpperAirways, (o, v) => o.UpperAirways = v, o => o.UpperAirwaysNote, (o, v) => o.UpperAirwaysNote = v);
            AddAnswerRow(y += 24, "Psykisk sygdom", o => o.MentalIllness, (o, v) => o.MentalIllness = v, o => o.MentalIllnessNote, (o, v) => o.MentalIllnessNote = v);
            AddAnswerRow(y += 24, "Journal må videresendes", o => o.JournalForwardingAllowed, (o, v) => o.JournalForwardingAllowed = v, o => o.JournalForwardingAllowedNote, (o, v) => o.JournalForwardingAllowedNote = v);

            int top = grpQuestions.Bottom + 6;
            groupBoxSuttevaner = Group("groupBoxSuttevaner", "Suttevaner", top, 20 + 10 * 24 + 8);
            y = 20;
            AddYesNoRow(groupBoxSuttevaner, y, "Ammet i over et år", o => o.BreastFeedOneYear, (o, v) => o.BreastFeedOneYear = v);
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Ammes", o => o.BreastFeed, (o, v) => o.BreastFeed = v);
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Ammes om natten", o => o.BreastFeedAtNight, (o, v) => o.BreastFeedAtNight = v);
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Sutteflaske i over et år", o => o.BottleOneYear, (o, v) => o.BottleOneYear = v);
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Sutteflaske", o => o.Bottle, (o, v) => o.Bottle = v);
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Sutteflaske om natten", o => o.BottleAtNight, (o, v) => o.BottleAtNight = v);
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Sut", o => o.Dummy, (o, v) => o.Dummy = v);
            AddLabel(groupBoxSuttevaner, "Sut, hvor længe", 8, y += 24, 250);
            textBoxDummyHowLong = AddTextBox(groupBoxSuttevaner, 263, y, 400);
            textBoxDummyHowLong.Name = "textBoxDummyHowLong";
            AddLabel(groupBoxSuttevaner, "Sutten dyppes i", 8, y += 24, 250);
            textBoxDummyDippedIn = AddTextBox(groupBoxSuttevaner, 263, y, 400);
            textBoxDummyDippedIn.Name = "textBoxDummyDippedIn";
            AddYesNoRow(groupBoxSuttevaner, y += 24, "Sutter på fingre", o => o.SucksFinger, (o, v) => o.SucksFinger = v);
            AddLabel(groupBoxSuttevaner, "Fingre, hvor længe", 420, y, 140);
            textBoxFingerHowLong = AddTextBox(groupBoxSuttevaner, 563, y, 280);
            textBoxFingerHowLong.Name = "textBoxFingerHowLong";

            top = groupBoxSuttevaner.Bottom + 6;
            groupBoxBørstevaner = Group("groupBoxBørstevaner", "Børstevaner", top, 52);
            AddLabel(groupBoxBørstevaner, "Tandbørstning", 8, 20, 250);
            textBoxBrushTeeth = AddTextBox(groupBoxBørstevaner, 263, 20, 580);
            textBoxBrushTeeth.Name = "textBoxBrushTeeth";

            top = groupBoxBørstevaner.Bottom + 6;
            groupBoxForsikring = Group("groupBoxForsikring", "Forsikring", top, 52);
            AddYesNoRow(groupBoxForsikring, 20, "Tandskadeforsikring", o => o.ToothInsurance, (o, v) => o.ToothInsurance = v);

            top = groupBoxForsikring.Bottom + 6;
            grpNotes = Group("grpNotes", "Bemærkninger", top, 90);
            textBoxNotes = AddTextBox(grpNotes, 8, 20, 840);
            textBoxNotes.Multiline = true;
            textBoxNotes.ScrollBars = ScrollBars.Vertical;
            textBoxNotes.Height = 62;
            textBoxNotes.Name = "textBoxNotes";

            panelM70 = new PrireRel.Controls.Panel();
            panelM70.Name = "panelM70";
            panelM70.Location = new Point(4, grpNotes.Bottom + 6);
            panelM70.Size = new Size(860, 120);

            Controls.AddRange(new Control[] { grpQuestions, groupBoxSuttevaner, groupBoxBørstevaner, groupBoxForsikring, grpNotes, panelM70 });
            AutoScroll = true;
            Name = "ctrlHealthSchema";
            Size = new Size(880, 600);
            ResumeLayout(false);
        }

        /// <summary>
        /// Disposing components releases guiWatcher1; the child controls are disposed by
        /// base.Dispose.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Binds the three buttons and the note box of one question to its accessors into
        /// HealthSchemaDataObject.
        /// </summary>
        private class AnswerRow
        {
            internal RadioButton Yes, No, DontKnow;
            internal TextBox Note;
            internal Func<HealthSchemaDataObject, HealthAnswer> GetAnswer;
            internal Action<HealthSchemaDataObject, HealthAnswer> SetAnswer;
            internal Func<HealthSchemaDataObject, string> GetNote;
            internal Action<HealthSchemaDataObject, string> SetNote;

            internal void Show(HealthSchemaDataObject obj)
            {
                HealthAnswer answer = GetAnswer(obj);
                // Each button is set outright, so NONE or any other value leaves all three
                // unticked and clears an earlier tick.
                Yes.Checked = answer == HealthAnswer.YES;
                No.Checked = answer == HealthAnswer.NO;
                DontKnow.Checked = answer == HealthAnswer.DONTKOW;
                Note.Text = GetNote(obj) ?? "";
            }

            internal void Fill(HealthSchemaDataObject obj)
            {
                // Tested in the order yes, no, don't know; the buttons share one panel so at most
                // one is ticked, and none ticked gives NONE.
                SetAnswer(obj, Yes.Checked ? HealthAnswer.YES : No.Checked ? HealthAnswer.NO : DontKnow.Checked ? HealthAnswer.DONTKOW : HealthAnswer.NONE);
                SetNote(obj, TextOrNull(Note));
            }
        }

        private class YesNoRow
        {
            internal RadioButton Yes, No;
            internal Func<HealthSchemaDataObject, bool?> GetAnswer;
            internal Action<HealthSchemaDataObject, bool?> SetAnswer;

            internal void Show(HealthSchemaDataObject obj)
            {
                bool? answer = GetAnswer(obj);
                // A null answer unticks both, since comparing a null bool? with true or false
                // gives false.
                Yes.Checked = answer == true;
                No.Checked = answer == false;
            }

            internal void Fill(HealthSchemaDataObject obj)
            {
                // The cast gives the inner conditional the type bool?, so null can be returned
                // when neither button is ticked.
                SetAnswer(obj, Yes.Checked ? true : No.Checked ? (bool?)false : null);
            }
        }
    }
}
