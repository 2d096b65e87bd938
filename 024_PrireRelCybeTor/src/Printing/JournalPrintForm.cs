/*
 * Builds a fixed-size print-options dialog in code and presets one part checkbox from the caller's
 * function id, exposing every choice as an internal field. The constructor builds the controls
 * first because the id table holds checkboxes that exist only after InitializeComponent.
 * UpdateDelimiter runs once at construction and again on each change of sort or period choice.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Printing
{
	/// <summary>
	/// The choices of a journal print (PrintHelper.PrintJournal): which parts to print, the order
	/// of the journal lines, an optional date range and the page direction. The part that belongs
	/// to the function the print was started from is checked beforehand; otherwise the general
	/// journal is.
	/// </summary>
	public class JournalPrintForm : Form
	{
		internal CheckBox datacardCheckbox;
		internal CheckBox generalJournalCheckbox;
		internal CheckBox ortoJournalCheckbox;
		internal CheckBox statusChangeCheckbox;
		internal CheckBox scorCheckbox;
		internal CheckBox helbredsCheckbox;
		internal CheckBox traumaCheckbox;
		internal CheckBox ortovisitationsCheckbox;
		internal CheckBox ortoCheckbox;
		internal CheckBox pocheCheckbox;
		internal CheckBox hojdeVaekstCheckbox;
		internal RadioButton sortWithDateRadioButton;
		internal RadioButton sortWithTypeRadioButton;
		internal CheckBox delimiterCheckbox;
		internal DateTimePicker startDelimiterDatePicker;
		internal DateTimePicker endDelimiterDatePicker;
		internal RadioButton verticalPrintRadioButton;
		internal RadioButton horizontalPrintRadioButton;
		private Button buttonOK;
		private Button buttonCancel;

		public JournalPrintForm(string functionid)
		{
			InitializeComponent();

			// The schema parts by the function ids that show and print them.
			Dictionary<string, CheckBox> byFunction = new Dictionary<string, CheckBox>
			{
				{ "M4009", scorCheckbox },
				{ "M7640", helbredsCheckbox },
				{ "M7640B", helbredsCheckbox },
				{ "M4011", traumaCheckbox },
				{ "M10310", ortovisitationsCheckbox },
				{ "M10320", ortoCheckbox },
				{ "M4003", pocheCheckbox },
				{ "M7660", pocheCheckbox },
				{ "M4016", hojdeVaekstCheckbox },
			};
			CheckBox preset;
			// The null check matters because Dictionary.TryGetValue throws on a null key; an id
			// not in the table, such as "M9999", falls back to the general journal.
			if (functionid != null && byFunction.TryGetValue(functionid, out preset))
			{
				preset.Checked = true;
			}
			else
			{
				generalJournalCheckbox.Checked = true;
			}
			// Runs after presetting so the date pickers start disabled, since the period box
			// starts unchecked.
			UpdateDelimiter();
		}

		/// <summary>
		/// Callers advance y by 25 per box, so the eleventh box sits at 20 + 10 × 25 = 270 inside
		/// the 300-high group.
		/// </summary>
		private CheckBox AddCheckBox(Control parent, string text, int y)
		{
			CheckBox box = new CheckBox();
			box.Text = text;
			box.AutoSize = true;
			box.Location = new Point(12, y);
			parent.Controls.Add(box);
			return box;
		}

		private void InitializeComponent()
		{
			this.SuspendLayout();
			GroupBox groupParts = new GroupBox();
			groupParts.Text = "Udskriv";
			groupParts.Location = new Point(12, 12);
			groupParts.Size = new Size(220, 300);
			int y = 20;
			datacardCheckbox = AddCheckBox(groupParts, "Stamkort", y); y += 25;
			generalJournalCheckbox = AddCheckBox(groupParts, "Generel journal", y); y += 25;
			ortoJournalCheckbox = AddCheckBox(groupParts, "Orto journal", y); y += 25;
			statusChangeCheckbox = AddCheckBox(groupParts, "Statusændringer", y); y += 25;
			scorCheckbox = AddCheckBox(groupParts, "SCOR", y); y += 25;
			helbredsCheckbox = AddCheckBox(groupParts, "Helbredsskema", y); y += 25;
			traumaCheckbox = AddCheckBox(groupParts, "Traumeskema", y); y += 25;
			ortovisitationsCheckbox = AddCheckBox(groupParts, "Ortovisitation", y); y += 25;
			ortoCheckbox = AddCheckBox(groupParts, "Ortoskema", y); y += 25;
			pocheCheckbox = AddCheckBox(groupParts, "Pocheskema", y); y += 25;
			hojdeVaekstCheckbox = AddCheckBox(groupParts, "Højde/vækst", y);

			GroupBox groupSort = new GroupBox();
			groupSort.Text = "Sortering";
			groupSort.Location = new Point(244, 12);
			groupSort.Size = new Size(240, 150);
			sortWithDateRadioButton = new RadioButton { Text = "Efter dato", AutoSize = true, Location = new Point(12, 20), Checked = true };
			sortWithTypeRadioButton = new RadioButton { Text = "Efter type", AutoSize = true, Location = new Point(12, 45) };
			delimiterCheckbox = new CheckBox { Text = "Afgræns periode", AutoSize = true, Location = new Point(12, 70) };
			startDelimiterDatePicker = new DateTimePicker { ShowCheckBox = true, Format = DateTimePickerFormat.Short, Location = new Point(12, 95), Width = 105 };
			endDelimiterDatePicker = new DateTimePicker { ShowCheckBox = true, Format = DateTimePickerFormat.Short, Location = new Point(123, 95), Width = 105 };
			groupSort.Controls.AddRange(new Control[] { sortWithDateRadioButton, sortWithTypeRadioButton, delimiterCheckbox, startDelimiterDatePicker, endDelimiterDatePicker });
			sortWithDateRadioButton.CheckedChanged += delegate { UpdateDelimiter(); };
			delimiterCheckbox.CheckedChanged += delegate { UpdateDelimiter(); };

			GroupBox groupDirection = new GroupBox();
			groupDirection.Text = "Retning";
			groupDirection.Location = new Point(244, 170);
			groupDirection.Size = new Size(240, 75);
			verticalPrintRadioButton = new RadioButton { Text = "Stående", AutoSize = true, Location = new Point(12, 20), Checked = true };
			horizontalPrintRadioButton = new RadioButton { Text = "Liggende", AutoSize = true, Location = new Point(12, 45) };
			groupDirection.Controls.AddRange(new Control[] { verticalPrintRadioButton, horizontalPrintRadioButton });

			buttonOK = new Button { Text = "Udskriv", DialogResult = DialogResult.OK, Location = new Point(328, 285) };
			buttonCancel = new Button { Text = "Annuller", DialogResult = DialogResult.Cancel, Location = new Point(409, 285) };

			this.AcceptButton = buttonOK;
			this.CancelButton = buttonCancel;
			this.ClientSize = new Size(496, 324);
			this.Controls.AddRange(new Control[] { groupParts, groupSort, groupDirection, buttonOK, buttonCancel });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "JournalPrintForm";
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Udskriv journal";
			this.ResumeLayout(false);
		}

		/// <summary>
		/// The period applies to a date-sorted print only.
		/// </summary>
		private void UpdateDelimiter()
		{
			delimiterCheckbox.Enabled = sortWithDateRadioButton.Checked;
			// Testing Enabled as well is needed because a period box checked before switching to
			// type sort keeps Checked true while disabled.
			startDelimiterDatePicker.Enabled = delimiterCheckbox.Enabled && delimiterCheckbox.Checked;
			endDelimiterDatePicker.Enabled = delimiterCheckbox.Enabled && delimiterCheckbox.Checked;
		}
	}
}
