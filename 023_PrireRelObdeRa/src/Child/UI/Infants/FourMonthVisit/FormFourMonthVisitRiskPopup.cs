/*
 * Builds two bordered panels, disabilities/malformations and allergy, each with four rows for
 * child, mother, father and siblings; every row is a yes/no control followed by a description box.
 * The dialog stores nothing itself: Gem and Annuller close it with OK or Cancel, and the caller
 * reads the internal fields.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Child.UI.Infants.FourMonthVisit
{
	/// <summary>
	/// Asks for the disabilities/malformations and allergies in the family when the 4-6 month
	/// visit is saved and the health chart lacks them. The visit's UIP fills the fields from the
	/// health chart and reads them back into it when the dialog closes with OK.
	/// </summary>
	public class FormFourMonthVisitRiskPopup : Form
	{
		/// <summary>
		/// Each yes/no control starts unanswered (null) and carries its row's text box in Tag.
		/// </summary>
		internal CheckBoxYesNo checkBoxYesNoDisabilityChild;
		internal CheckBoxYesNo CheckBoxYesNoDisabilityMother;
		internal CheckBoxYesNo CheckBoxYesNoDisabilityFather;
		internal CheckBoxYesNo CheckBoxYesNoDisabilitySiblings;
		internal CheckBoxYesNo checkBoxYesNoDontknowAllergyChild;
		internal CheckBoxYesNo CheckBoxYesNoDontKnowAllergyMother;
		internal CheckBoxYesNo CheckBoxYesNoDontKnowAllergyFather;
		internal CheckBoxYesNo CheckBoxYesNoDontKnowAllergySiblings;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDisabilityChild;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDisabilityMother;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDisabilityFather;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDisabilitySiblings;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAllergyChild;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAllergyMother;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAllergyFather;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAllergySiblings;
		private PrireRel.ObdeRa.Controls.Panel panelDisability;
		private PrireRel.ObdeRa.Controls.Panel panelAllergy;
		private PrireRel.ObdeRa.Controls.Label labelDescription;
		public PrireRel.ObdeRa.Controls.Button buttonOk;
		public PrireRel.ObdeRa.Controls.Button buttonCancel;

		public FormFourMonthVisitRiskPopup()
		{
			InitializeComponent();
		}

		/// <summary>
		/// The description box of a row is only open while the answer is "yes".
		/// </summary>
		private void checkBoxYesNo_ValueChanged(object sender, System.EventArgs e)
		{
			// Tag holds the row's text box, set in AddRow. Any answer other than yes, including
			// null, disables the box but leaves its text as it is.
			CheckBoxYesNo checkBoxYesNo = (CheckBoxYesNo)sender;
			((Control)checkBoxYesNo.Tag).Enabled = checkBoxYesNo.NullableValue == PrireRel.ObdeRa.Framework.choices.yes;
		}

		private void AddRow(PrireRel.ObdeRa.Controls.Panel panel, int row, string text, CheckBoxYesNo checkBoxYesNo, PrireRel.ObdeRa.Controls.TextBox textBox)
		{
			// Rows start below the 16-pixel panel heading and are 26 pixels apart. Row 0 is at y
			// 22 and row 3 at y 100, whose 20-pixel text box ends at 120, inside the 128-pixel
			// panel.
			int y = 22 + row * 26;
			PrireRel.ObdeRa.Controls.Label label = new PrireRel.ObdeRa.Controls.Label();
			label.Location = new Point(10, y + 2);
			label.Size = new Size(80, 16);
			label.Text = text;
			checkBoxYesNo.BackColor = Color.White;
			checkBoxYesNo.Location = new Point(95, y);
			checkBoxYesNo.Size = new Size(115, 19);
			checkBoxYesNo.UseMorFarLabels = false;
			// The value is reset to null before ValueChanged is attached, so the handler does not
			// run during layout; the text box is disabled explicitly instead.
			checkBoxYesNo.NullableValue = null;
			checkBoxYesNo.Tag = textBox;
			checkBoxYesNo.ValueChanged += new System.EventHandler(checkBoxYesNo_ValueChanged);
			textBox.Location = new Point(215, y);
			textBox.Size = new Size(230, 20);
			textBox.Enabled = false;
			panel.Controls.Add(label);
			panel.Controls.Add(checkBoxYesNo);
			panel.Controls.Add(textBox);
		}

		private void InitializeComponent()
		{
			this.checkBoxYesNoDisabilityChild = new CheckBoxYesNo();
			this.CheckBoxYesNoDisabilityMother = new CheckBoxYesNo();
			this.CheckBoxYesNoDisabilityFather = new CheckBoxYesNo();
			this.CheckBoxYesNoDisabilitySiblings = new CheckBoxYesNo();
			this.checkBoxYesNoDontknowAllergyChild = new CheckBoxYesNo();
			this.CheckBoxYesNoDontKnowAllergyMother = new CheckBoxYesNo();
			this.CheckBoxYesNoDontKnowAllergyFather = new CheckBoxYesNo();
			this.CheckBoxYesNoDontKnowAllergySiblings = new CheckBoxYesNo();
			this.textBoxDisabilityChild = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxDisabilityMother = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxDisabilityFather = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxDisabilitySiblings = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxAllergyChild = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxAllergyMother = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxAllergyFather = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxAllergySiblings = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelDisability = new PrireRel.ObdeRa.Controls.Panel();
			this.panelAllergy = new PrireRel.ObdeRa.Controls.Panel();
			this.labelDescription = new PrireRel.ObdeRa.Controls.Label();
			this.buttonOk = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.panelDisability.SuspendLayout();
			this.panelAllergy.SuspendLayout();
			this.SuspendLayout();
			// 
			// labelDescription
			// 
			this.labelDescription.Location = new Point(12, 9);
			this.labelDescription.Name = "labelDescription";
			this.labelDescription.Size = new Size(456, 16);
			this.labelDescription.Text = "Ved 4-6 mdr. besøget skal følgende felter udfyldes. Ved ja, angiv hvilke.";
			// 
			// panelDisability
			// 
			this.panelDisability.Location = new Point(12, 30);
			this.panelDisability.Name = "panelDisability";
			this.panelDisability.Size = new Size(456, 128);
			this.panelDisability.BorderColor = Color.FromArgb(89, 216, 128);
			this.panelDisability.BorderStyle = BorderStyle.FixedSingle;
			PrireRel.ObdeRa.Controls.Label labelDisability = new PrireRel.ObdeRa.Controls.Label();
			labelDisability.Font = new Font("Verdana", 7F, FontStyle.Bold);
			labelDisability.Location = new Point(10, 4);
			labelDisability.Size = new Size(300, 16);
			labelDisability.Text = "Handicap og misdannelser";
			this.panelDisability.Controls.Add(labelDisability);
			this.AddRow(this.panelDisability, 0, "Barn", this.checkBoxYesNoDisabilityChild, this.textBoxDisabilityChild);
			this.AddRow(this.panelDisability, 1, "Mor", this.CheckBoxYesNoDisabilityMother, this.textBoxDisabilityMother);
			this.AddRow(this.panelDisability, 2, "Far", this.CheckBoxYesNoDisabilityFather, this.textBoxDisabilityFather);
			this.AddRow(this.panelDisability, 3, "Søskende", this.CheckBoxYesNoDisabilitySiblings, this.textBoxDisabilitySiblings);
			// 
			// panelAllergy
			// 
			this.panelAllergy.Location = new Point(12, 166);
			this.panelAllergy.Name = "panelAllergy";
			this.panelAllergy.Size = new Size(456, 128);
			this.panelAllergy.BorderColor = Color.FromArgb(89, 216, 128);
			this.panelAllergy.BorderStyle = BorderStyle.FixedSingle;
			PrireRel.ObdeRa.Controls.Label labelAllergy = new PrireRel.ObdeRa.Controls.Label();
			labelAllergy.Font = new Font("Verdana", 7F, FontStyle.Bold);
			labelAllergy.Location = new Point(10, 4);
			labelAllergy.Size = new Size(300, 16);
			labelAllergy.Text = "Allergi";
			this.panelAllergy.Controls.Add(labelAllergy);
			this.AddRow(this.panelAllergy, 0, "Barn", this.checkBoxYesNoDontknowAllergyChild, this.textBoxAllergyChild);
			this.AddRow(this.panelAllergy, 1, "Mor", this.CheckBoxYesNoDontKnowAllergyMother, this.textBoxAllergyMother);
			this.AddRow(this.panelAllergy, 2, "Far", this.CheckBoxYesNoDontKnowAllergyFather, this.textBoxAllergyFather);
			this.AddRow(this.panelAllergy, 3, "Søskende", this.CheckBoxYesNoDontKnowAllergySiblings, this.textBoxAllergySiblings);
			// 
			// buttonOk
			// 
			this.buttonOk.BackColor = Color.FromArgb(230, 248, 227);
			this.buttonOk.DialogResult = DialogResult.OK;
			this.buttonOk.Location = new Point(264, 304);
			this.buttonOk.Name = "buttonOk";
			this.buttonOk.Size = new Size(96, 20);
			this.buttonOk.Text = "&Gem";
			this.buttonOk.UseVisualStyleBackColor = false;
			// 
			// buttonCancel
			// 
			this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
			this.buttonCancel.DialogResult = DialogResult.Cancel;
			this.buttonCancel.Location = new Point(372, 304);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new Size(96, 20);
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			// 
			// FormFourMonthVisitRiskPopup
			// 
			this.AcceptButton = this.buttonOk;
			this.BackColor = Color.White;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new Size(480, 336);
			this.Controls.Add(this.labelDescription);
			this.Controls.Add(this.panelDisability);
			this.Controls.Add(this.panelAllergy);
			this.Controls.Add(this.buttonOk);
			this.Controls.Add(this.buttonCancel);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormFourMonthVisitRiskPopup";
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Risikofaktorer";
			this.panelDisability.ResumeLayout(false);
			this.panelAllergy.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
