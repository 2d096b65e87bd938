/*
 * An editor panel for one booking-type record. The constructor fills the chair, dentist and
 * category dropdowns. SetDataObject copies a record into the controls, or fills defaults for a new
 * one when given null. GetDataObject validates the controls and writes them back into that same
 * held object, so it relies on SetDataObject having run first. HasChanges becomes true on edits
 * reported by GuiWatcher1 or the color dialog, and false after an existing record loads. The two
 * health-schema checkboxes uncheck each other, and the day-count box is enabled only with the
 * second.
 */
using log4net;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Admin.UI.BookingType
{
	public class BookingTypeAdminEditControl : EditableDataObjectControl
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Record being edited. SetDataObject assigns it, and GetDataObject mutates and returns
		/// this same instance rather than a new one.
		/// </summary>
		private BookingTypeObject BookingType;

		private IContainer components;

		internal PrireRel.Controls.GroupBox GroupBoxAllowCitizenAccess;

		internal PrireRel.Controls.CheckBox CheckBoxAllowCitizenAccess;

		internal PrireRel.Controls.CheckBox CheckBoxAllowCitizenEditing;

		internal PrireRel.Controls.CheckBox CheckBoxAllowCitizenRescheduling;

		internal PrireRel.Controls.GroupBox GroupBoxBookingTypePrint;

		internal PrireRel.Controls.Label Label9;

		internal PrireRel.Controls.TextBox TextBoxPrinterFriendly;

		internal PrireRel.Controls.Label Label10;

		internal PrireRel.Controls.TextBox TextBoxPrinterExplanation;

		internal PrireRel.CybeTor.Controls.GUIWatcher GuiWatcher1;

		internal PrireRel.Controls.CheckBox CheckBoxAllowMultiBook;

		internal PrireRel.Controls.ComboBox ComboBoxKeyword;

		internal PrireRel.Controls.CheckBox CheckBoxIsArchived;

		internal PrireRel.Controls.Label Label7;

		internal PrireRel.Controls.CheckBox CheckBoxUseDefaultDentist;

		internal PrireRel.Controls.CheckBox CheckBoxUseDefaultChair;

		internal PrireRel.Controls.GroupBox GroupBoxBookingTypeMain;

		internal PrireRel.Controls.TextBox TextBoxName;

		internal PrireRel.Controls.Label Label2;

		internal PrireRel.Controls.Label Label1;

		internal System.Windows.Forms.Button ButtonColor;

		internal PrireRel.Controls.Label Label3;

		internal PrireRel.Controls.ComboBox ComboBoxChair;

		internal PrireRel.Controls.TextBox TextBoxOffset;

		internal PrireRel.Controls.Label Label4;

		internal PrireRel.Controls.Label Label5;

		internal PrireRel.Controls.TextBox TextBoxDuration;

		internal PrireRel.Controls.Label Label6;

		internal PrireRel.Controls.ComboBox ComboBoxDentist;

		internal ColorDialog ColorDialog1;

		internal PrireRel.Controls.GroupBox groupBoxHealthSchema;

		internal PrireRel.Controls.CheckBox checkBoxRequestHealthSchemaDefaultCheck;

		internal PrireRel.Controls.CheckBox checkBoxRequestHealthSchemaDefaultCheckDays;

		internal PrireRel.Controls.TextBox textBoxRequestHealthSchemaDefaultCheckDays;

		/// <summary>
		/// Cleared on every load and checked first in GetDataObject, which returns null when it
		/// reports invalid input.
		/// </summary>
		private PrireRel.Controls.GUIValidator guiValidator1;

		public BookingTypeAdminEditControl()
			: base()
		{
			InitializeComponent();
			// The selected value is later set from an id's string form and read back with
			// int.Parse, so each list value must round-trip as the text of an integer id.
			DataManagerFactory.ChairDataManager.GetDataList().Populate(ComboBoxChair, "Name");
			DataManagerFactory.DentistDataManager.GetDataList().Populate(ComboBoxDentist, "Name");
			// GetDataObject parses this combo's selected value as an integer for BookingCategory.
			DataManagerFactory.KeywordDataManager.GetKeyword("bookingCategory").Populate(ComboBoxKeyword, null, null);
		}

		public override void SetDataObject(ref PrireRel.Data.DataObject DataObject)
		{
			guiValidator1.ClearErrors();
			// Null means a new record, so defaults are filled in and nothing is read from an
			// existing object.
			if (DataObject == null)
			{
				BookingType = new BookingTypeObject();
				TextBoxName.Text = "Ny aftaletype";
				// Setting SelectedIndex to 0 throws when a list is empty; the warning is logged,
				// and the defaults below are still applied.
				try
				{
					ComboBoxDentist.SelectedIndex = 0;
					ComboBoxChair.SelectedIndex = 0;
					ComboBoxKeyword.SelectedIndex = 0;
				}
				catch (Exception ex)
				{
					log.Warn(ex);
				}
				ButtonColor.BackColor = Color.Green;
				TextBoxDuration.Text = "10";
				TextBoxOffset.Text = "0";
				TextBoxPrinterExplanation.Text = "";
				TextBoxPrinterFriendly.Text = "";
				CheckBoxUseDefaultChair.Checked = false;
				CheckBoxUseDefaultDentist.Checked = false;
				CheckBoxIsArchived.Checked = false;
				CheckBoxAllowMultiBook.Checked = false;
				CheckBoxAllowCitizenAccess.Checked = false;
				CheckBoxAllowCitizenEditing.Checked = false;
				// The editing and rescheduling boxes start disabled for a new record; only the
				// existing-record branch below enables them.
				CheckBoxAllowCitizenEditing.Enabled = false;
				CheckBoxAllowCitizenRescheduling.Checked = false;
				CheckBoxAllowCitizenRescheduling.Enabled = false;
				checkBoxRequestHealthSchemaDefaultCheck.Checked = false;
				checkBoxRequestHealthSchemaDefaultCheckDays.Checked = false;
				textBoxRequestHealthSchemaDefaultCheckDays.Text = "0";
				textBoxRequestHealthSchemaDefaultCheckDays.Enabled = false;
				// Marks a new record as unsaved from the start.
				HasChanges = true;
			}
			else
			{
				BookingType = (BookingTypeObject)DataObject;
				CheckBoxIsArchived.Checked = BookingType.IsArchived;
				CheckBoxUseDefaultDentist.Checked = false;
				if (BookingType.DefaultDentistId.HasValue)
				{
					log.Debug("DefaultDentist : " + BookingType.DefaultDentistId.Value);
					CheckBoxUseDefaultDentist.Checked = true;
					// Selects by the id's string form, matching the list's value strings; for
					// example, id 3 selects the item whose value is "3".
					ComboBoxDentist.SelectedValue = BookingType.DefaultDentistId.Value.ToString();
				}
				else
				{
					CheckBoxUseDefaultDentist.Checked = false;
					ComboBoxDentist.SelectedIndex = 0;
				}
				CheckBoxUseDefaultChair.Checked = false;
				if (BookingType.DefaultChairId.HasValue)
				{
					try
					{
						// The checkbox is set before the selection, so if the selection throws,
						// the box stays checked and only a warning is logged.
						CheckBoxUseDefaultChair.Checked = true;
						ComboBoxChair.SelectedValue = BookingType.DefaultChairId.Value.ToString();
					}
					catch (Exception exception)
					{
						log.Warn(exception);
					}
				}
				else
				{
					try
					{
						CheckBoxUseDefaultChair.Checked = false;
						ComboBoxChair.SelectedIndex = 0;
					}
					catch (Exception exception)
					{
						log.Warn(exception);
					}
				}
				// A missing duration shows as empty text, which GetDataObject maps back to null.
				if (!BookingType.DefaultDuration.HasValue)
				{
					TextBoxDuration.Text = "";
				}
				else
				{
					TextBoxDuration.Text = BookingType.DefaultDuration.ToString();
				}
				// A null offset shows as empty text, because Nullable ToString yields "" when
				// there is no value.
				TextBoxOffset.Text = BookingType.DefaultBookingOffset.ToString();
				try
				{
					// Color is stored as hex digits without a prefix; "0x" is added so the text
					// parses as a hex number. Any exception while parsing leaves the button gray.
					ButtonColor.BackColor = ColorTranslator.FromHtml("0x" + BookingType.Color);
				}
				catch (Exception)
				{
					ButtonColor.BackColor = Color.Gray;
				}
				TextBoxName.Text = BookingType.Description;
				TextBoxPrinterFriendly.Text = BookingType.PrinterFriendlyText;
				TextBoxPrinterExplanation.Text = BookingType.PrinterExplanation;
				// Converts the category to text so it matches the combo's string values.
				ComboBoxKeyword.SelectedValue = string.Concat(BookingType.BookingCategory);
				CheckBoxAllowMultiBook.Checked = BookingType.AllowMultiBook;
				CheckBoxAllowCitizenAccess.Checked = BookingType.AllowCitizenAccess;
				CheckBoxAllowCitizenEditing.Checked = BookingType.AllowCitizenEditing;
				CheckBoxAllowCitizenEditing.Enabled = true;
				CheckBoxAllowCitizenRescheduling.Checked = BookingType.AllowCitizenRescheduling;
				CheckBoxAllowCitizenRescheduling.Enabled = true;
				// Encoding: null means neither box is checked, 0 means the first box, and any
				// other value n means the second box with n days in the text box.
				if (BookingType.RequestHealthSchema.HasValue)
				{
					if (BookingType.RequestHealthSchema == 0)
					{
						checkBoxRequestHealthSchemaDefaultCheck.Checked = true;
						checkBoxRequestHealthSchemaDefaultCheckDays.Checked = false;
						textBoxRequestHealthSchemaDefaultCheckDays.Text = "0";
						textBoxRequestHealthSchemaDefaultCheckDays.Enabled = false;
					}
					else
					{
						checkBoxRequestHealthSchemaDefaultCheck.Checked = false;
						checkBoxRequestHealthSchemaDefaultCheckDays.Checked = true;
						textBoxRequestHealthSchemaDefaultCheckDays.Text = BookingType.RequestHealthSchema.Value.ToString();
						textBoxRequestHealthSchemaDefaultCheckDays.Enabled = true;
					}
				}
				else
				{
					checkBoxRequestHealthSchemaDefaultCheck.Checked = false;
					checkBoxRequestHealthSchemaDefaultCheckDays.Checked = false;
					textBoxRequestHealthSchemaDefaultCheckDays.Text = "0";
					textBoxRequestHealthSchemaDefaultCheckDays.Enabled = false;
				}
				// Reset after all controls are set, so change notifications raised while loading
				// don't count as edits.
				HasChanges = false;
			}
		}

		/// <summary>
		/// Builds RRGGBB and drops alpha; for example, R=0, G=128, B=255 gives "0" → "00", "80",
		/// "FF", so the result is "0080FF".
		/// </summary>
		private string CreateHexStringFromColor(Color c)
		{
			return fixColorString(c.R.ToString("X")) + fixColorString(c.G.ToString("X")) + fixColorString(c.B.ToString("X"));
		}

		/// <summary>
		/// A byte in hex has at most two digits, so a single digit is padded to two.
		/// </summary>
		private string fixColorString(string hexStr)
		{
			if (hexStr.Length == 1)
			{
				return "0" + hexStr;
			}
			return hexStr;
		}

		public override PrireRel.Data.DataObject GetDataObject()
		{
			// Returns null on invalid input. Note that the chair and dentist ids are written
			// before the duration and offset checks, so those values stay on the object even when
			// a later check returns null.
			if (!guiValidator1.IsValid(true))
			{
				return null;
			}
			// An id is stored only when its checkbox is ticked and an item is selected; otherwise
			// the default is cleared to null.
			if (CheckBoxUseDefaultDentist.Checked && ComboBoxDentist.SelectedItem != null)
			{
				BookingType.DefaultDentistId = int.Parse(ComboBoxDentist.SelectedValue.ToString());
			}
			else
			{
				BookingType.DefaultDentistId = null;
			}
			if (CheckBoxUseDefaultChair.Checked && ComboBoxChair.SelectedItem != null)
			{
				BookingType.DefaultChairId = int.Parse(ComboBoxChair.SelectedValue.ToString());
			}
			else
			{
				BookingType.DefaultChairId = null;
			}
			int result;
			// "15" gives 15, blank or whitespace gives null, and text such as "1,5" shows a
			// message and aborts with null.
			if (int.TryParse(TextBoxDuration.Text, out result))
			{
				BookingType.DefaultDuration = result;
			}
			else if (TextBoxDuration.Text.Trim().Length == 0)
			{
				BookingType.DefaultDuration = null;
			}
			else
			{
				MessageBox.Show("Feltet 'standard varighed' har en ugyldig værdi. Feltet skal være tomt eller indeholde en talværdi.");
				return null;
			}
			int result2;
			// Same rule as duration: an integer, or blank for null, otherwise a message and abort.
			if (int.TryParse(TextBoxOffset.Text, out result2))
			{
				BookingType.DefaultBookingOffset = result2;
			}
			else if (TextBoxOffset.Text.Trim().Length == 0)
			{
				BookingType.DefaultBookingOffset = null;
			}
			else
			{
				MessageBox.Show("Feltet 'standard offset' har en ugyldig værdi. Feltet skal være tomt eller indeholde en talværdi.");
				return null;
			}
			// Saved without alpha, in the format SetDataObject parses back with its "0x" prefix.
			BookingType.Color = CreateHexStringFromColor(ButtonColor.BackColor);
			BookingType.Description = TextBoxName.Text;
			BookingType.PrinterFriendlyText = TextBoxPrinterFriendly.Text;
			BookingType.PrinterExplanation = TextBoxPrinterExplanation.Text;
			BookingType.IsArchived = CheckBoxIsArchived.Checked;
			BookingType.AllowCitizenAccess = CheckBoxAllowCitizenAccess.Checked;
			BookingType.AllowCitizenEditing = CheckBoxAllowCitizenEditing.Checked;
			BookingType.AllowCitizenRescheduling = CheckBoxAllowCitizenRescheduling.Checked;
			BookingType.BookingCategory = int.Parse(ComboBoxKeyword.SelectedValue.ToString());
			BookingType.AllowMultiBook = CheckBoxAllowMultiBook.Checked;
			// Maps the checkbox pair back to the encoding read in SetDataObject. The first box
			// gives 0, the second gives the parsed day count, and neither gives null.
			if (checkBoxRequestHealthSchemaDefaultCheck.Enabled && checkBoxRequestHealthSchemaDefaultCheck.Checked || checkBoxRequestHealthSchemaDefaultCheckDays.Enabled && checkBoxRequestHealthSchemaDefaultCheckDays.Checked)
			{
				if (checkBoxRequestHealthSchemaDefaultCheck.Checked)
				{
					BookingType.RequestHealthSchema = 0;
				}
				else
				{
					if (!checkBoxRequestHealthSchemaDefaultCheckDays.Checked)
					{
						return BookingType;
					}
					int result3;
					if (int.TryParse(textBoxRequestHealthSchemaDefaultCheckDays.Text, out result3))
					{
						BookingType.RequestHealthSchema = result3;
					}
					else
					{
						log.WarnFormat("unable to parse textBoxRequestHealthSchemaDefaultCheckDays.Text as number, value={0}", textBoxRequestHealthSchemaDefaultCheckDays.Text);
						// Unparsable day text is logged and saved as null rather than aborting the
						// save.
						BookingType.RequestHealthSchema = null;
					}
				}
			}
			else
			{
				BookingType.RequestHealthSchema = null;
			}
			return BookingType;
		}

		/// <summary>
		/// Raised for each control registered with SetNotifyOnChange in InitializeComponent.
		/// </summary>
		private void GuiWatcher1_ContentChanged(object sender, EventArgs e)
		{
			HasChanges = true;
		}

		private void ButtonColor_Click(object sender, EventArgs e)
		{
			ColorDialog1.Color = ButtonColor.BackColor;
			// The dialog is owned by the containing form; Cancel leaves both the color and
			// HasChanges untouched.
			if (ColorDialog1.ShowDialog(FindForm()) == DialogResult.OK)
			{
				ButtonColor.BackColor = ColorDialog1.Color;
				HasChanges = true;
			}
		}

		/// <summary>
		/// Both combos start disabled in the layout code, and their Enabled state then follows this
		/// checkbox.
		/// </summary>
		private void CheckBoxUseDefaultChair_CheckedChanged(object sender, EventArgs e)
		{
			ComboBoxChair.Enabled = CheckBoxUseDefaultChair.Checked;
		}

		private void CheckBoxUseDefaultDentist_CheckedChanged(object sender, EventArgs e)
		{
			ComboBoxDentist.Enabled = CheckBoxUseDefaultDentist.Checked;
		}

		/// <summary>
		/// Acts only when the box is checked; unchecking it leaves the days box alone, so both can
		/// end up unchecked.
		/// </summary>
		private void checkBoxRequestHealthSchemaDefaultCheck_CheckedChanged(object sender, EventArgs e)
		{
			if (checkBoxRequestHealthSchemaDefaultCheck.Checked)
			{
				checkBoxRequestHealthSchemaDefaultCheckDays.Checked = false;
				textBoxRequestHealthSchemaDefaultCheckDays.Enabled = false;
			}
		}

		/// <summary>
		/// Unchecking disables the day text box; its text is kept but ignored on save.
		/// </summary>
		private void checkBoxRequestHealthSchemaDefaultCheckDays_CheckedChanged(object sender, EventArgs e)
		{
			if (checkBoxRequestHealthSchemaDefaultCheckDays.Checked)
			{
				checkBoxRequestHealthSchemaDefaultCheck.Checked = false;
				textBoxRequestHealthSchemaDefaultCheckDays.Enabled = true;
			}
			else
			{
				textBoxRequestHealthSchemaDefaultCheckDays.Enabled = false;
			}
		}

		/// <summary>
		/// components holds GuiWatcher1 and guiValidator1, since both are constructed with it.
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
		/// ButtonColor is not registered with GuiWatcher1, which is why ButtonColor_Click sets
		/// HasChanges itself.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.GroupBoxAllowCitizenAccess = new PrireRel.Controls.GroupBox();
			this.CheckBoxAllowCitizenAccess = new PrireRel.Controls.CheckBox();
			this.CheckBoxAllowCitizenEditing = new PrireRel.Controls.CheckBox();
			this.CheckBoxAllowCitizenRescheduling = new PrireRel.Controls.CheckBox();
			this.GroupBoxBookingTypePrint = new PrireRel.Controls.GroupBox();
			this.Label9 = new PrireRel.Controls.Label();
			this.TextBoxPrinterFriendly = new PrireRel.Controls.TextBox();
			this.Label10 = new PrireRel.Controls.Label();
			this.TextBoxPrinterExplanation = new PrireRel.Controls.TextBox();
			this.GuiWatcher1 = new PrireRel.CybeTor.Controls.GUIWatcher(this.components);
			this.CheckBoxAllowMultiBook = new PrireRel.Controls.CheckBox();
			this.TextBoxName = new PrireRel.Controls.TextBox();
			this.ComboBoxKeyword = new PrireRel.Controls.ComboBox();
			this.CheckBoxIsArchived = new PrireRel.Controls.CheckBox();
			this.ComboBoxChair = new PrireRel.Controls.ComboBox();
			this.TextBoxOffset = new PrireRel.Controls.TextBox();
			this.TextBoxDuration = new PrireRel.Controls.TextBox();
			this.ComboBoxDentist = new PrireRel.Controls.ComboBox();
			this.CheckBoxUseDefaultDentist = new PrireRel.Controls.CheckBox();
			this.CheckBoxUseDefaultChair = new PrireRel.Controls.CheckBox();
			this.checkBoxRequestHealthSchemaDefaultCheck = new PrireRel.Controls.CheckBox();
			this.checkBoxRequestHealthSchemaDefaultCheckDays = new PrireRel.Controls.CheckBox();
			this.textBoxRequestHealthSchemaDefaultCheckDays = new PrireRel.Controls.TextBox();
			this.Label7 = new PrireRel.Controls.Label();
			this.GroupBoxBookingTypeMain = new PrireRel.Controls.GroupBox();
			this.Label2 = new PrireRel.Controls.Label();
			this.Label1 = new PrireRel.Controls.Label();
			this.ButtonColor = new System.Windows.Forms.Button();
			this.Label3 = new PrireRel.Controls.Label();
			this.Label4 = new PrireRel.Controls.Label();
			this.Label5 = new PrireRel.Controls.Label();
			this.Label6 = new PrireRel.Controls.Label();
			this.ColorDialog1 = new System.Windows.Forms.ColorDialog();
			this.groupBoxHealthSchema = new PrireRel.Controls.GroupBox();
			this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
			this.GroupBoxAllowCitizenAccess.SuspendLayout();
			this.GroupBoxBookingTypePrint.SuspendLayout();
			this.GroupBoxBookingTypeMain.SuspendLayout();
			this.groupBoxHealthSchema.SuspendLayout();
			this.SuspendLayout();
			// 
			// GroupBoxAllowCitizenAccess
			// 
			this.GroupBoxAllowCitizenAccess.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.GroupBoxAllowCitizenAccess.Controls.Add(this.CheckBoxAllowCitizenAccess);
			this.GroupBoxAllowCitizenAccess.Controls.Add(this.CheckBoxAllowCitizenEditing);
			this.GroupBoxAllowCitizenAccess.Controls.Add(this.CheckBoxAllowCitizenRescheduling);
			this.GroupBoxAllowCitizenAccess.Location = new System.Drawing.Point(0, 418);
			this.GroupBoxAllowCitizenAccess.Name = "GroupBoxAllowCitizenAccess";
			this.GroupBoxAllowCitizenAccess.Size = new System.Drawing.Size(304, 159);
			this.GroupBoxAllowCitizenAccess.TabIndex = 5;
			this.GroupBoxAllowCitizenAccess.TabStop = false;
			this.GroupBoxAllowCitizenAccess.Text = "Adgang fra borger.dk";
			// 
			// CheckBoxAllowCitizenAccess
			// 
			this.CheckBoxAllowCitizenAccess.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxAllowCitizenAccess.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxAllowCitizenAccess.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxAllowCitizenAccess.Location = new System.Drawing.Point(16, 24);
			this.CheckBoxAllowCitizenAccess.Name = "CheckBoxAllowCitizenAccess";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxAllowCitizenAccess, true);
			this.CheckBoxAllowCitizenAccess.Size = new System.Drawing.Size(283, 37);
			this.CheckBoxAllowCitizenAccess.TabIndex = 0;
			this.CheckBoxAllowCitizenAccess.Text = "Aftaler af denne type er synlige på borger.dk - og borgeren kan:";
			this.CheckBoxAllowCitizenAccess.UseVisualStyleBackColor = false;
			// 
			// CheckBoxAllowCitizenEditing
			// 
			this.CheckBoxAllowCitizenEditing.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxAllowCitizenEditing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxAllowCitizenEditing.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxAllowCitizenEditing.Location = new System.Drawing.Point(16, 62);
			this.CheckBoxAllowCitizenEditing.Name = "CheckBoxAllowCitizenEditing";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxAllowCitizenEditing, true);
			this.CheckBoxAllowCitizenEditing.Size = new System.Drawing.Size(283, 24);
			this.CheckBoxAllowCitizenEditing.TabIndex = 1;
			this.CheckBoxAllowCitizenEditing.Text = "Tilføje kommentarer til aftaler af denne type";
			this.CheckBoxAllowCitizenEditing.UseVisualStyleBackColor = false;
			// 
			// CheckBoxAllowCitizenRescheduling
			// 
			this.CheckBoxAllowCitizenRescheduling.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxAllowCitizenRescheduling.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxAllowCitizenRescheduling.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxAllowCitizenRescheduling.Location = new System.Drawing.Point(16, 93);
			this.CheckBoxAllowCitizenRescheduling.Name = "CheckBoxAllowCitizenRescheduling";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxAllowCitizenRescheduling, true);
			this.CheckBoxAllowCitizenRescheduling.Size = new System.Drawing.Size(259, 24);
			this.CheckBoxAllowCitizenRescheduling.TabIndex = 2;
			this.CheckBoxAllowCitizenRescheduling.Text = "Ændre dato/tid for aftaler af denne type";
			this.CheckBoxAllowCitizenRescheduling.UseVisualStyleBackColor = false;
			// 
			// GroupBoxBookingTypePrint
			// 
			this.GroupBoxBookingTypePrint.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.GroupBoxBookingTypePrint.Controls.Add(this.Label9);
			this.GroupBoxBookingTypePrint.Controls.Add(this.TextBoxPrinterFriendly);
			this.GroupBoxBookingTypePrint.Controls.Add(this.Label10);
			this.GroupBoxBookingTypePrint.Controls.Add(this.TextBoxPrinterExplanation);
			this.GroupBoxBookingTypePrint.Location = new System.Drawing.Point(0, 236);
			this.GroupBoxBookingTypePrint.Name = "GroupBoxBookingTypePrint";
			this.GroupBoxBookingTypePrint.Size = new System.Drawing.Size(728, 200);
			this.GroupBoxBookingTypePrint.TabIndex = 4;
			this.GroupBoxBookingTypePrint.TabStop = false;
			this.GroupBoxBookingTypePrint.Text = "Udskriftsindstillinger";
			// 
			// Label9
			// 
			this.Label9.BackColor = System.Drawing.Color.Transparent;
			this.Label9.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label9.Location = new System.Drawing.Point(13, 24);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(428, 14);
			this.Label9.TabIndex = 0;
			this.Label9.Text = "Når denne aftaletype bruges i udskrifter, skal den betegnes som:";
			// 
			// TextBoxPrinterFriendly
			// 
			this.TextBoxPrinterFriendly.Font = new System.Drawing.Font("Verdana", 8F);
			this.TextBoxPrinterFriendly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxPrinterFriendly.Location = new System.Drawing.Point(13, 41);
			this.TextBoxPrinterFriendly.MaxLength = 50;
			this.TextBoxPrinterFriendly.Name = "TextBoxPrinterFriendly";
			this.GuiWatcher1.SetNotifyOnChange(this.TextBoxPrinterFriendly, true);
			this.TextBoxPrinterFriendly.Size = new System.Drawing.Size(395, 20);
			this.TextBoxPrinterFriendly.TabIndex = 1;
			// 
			// Label10
			// 
			this.Label10.BackColor = System.Drawing.Color.Transparent;
			this.Label10.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label10.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label10.Location = new System.Drawing.Point(14, 71);
			this.Label10.Name = "Label10";
			this.Label10.Size = new System.Drawing.Size(328, 14);
			this.Label10.TabIndex = 2;
			this.Label10.Text = "Hvis udskriften giver mulighed for en kort forklaring:";
			// 
			// TextBoxPrinterExplanation
			// 
			this.TextBoxPrinterExplanation.Font = new System.Drawing.Font("Verdana", 8F);
			this.TextBoxPrinterExplanation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxPrinterExplanation.Location = new System.Drawing.Point(13, 88);
			this.TextBoxPrinterExplanation.MaxLength = 255;
			this.TextBoxPrinterExplanation.Multiline = true;
			this.TextBoxPrinterExplanation.Name = "TextBoxPrinterExplanation";
			this.GuiWatcher1.SetNotifyOnChange(this.TextBoxPrinterExplanation, true);
			this.TextBoxPrinterExplanation.Size = new System.Drawing.Size(395, 91);
			this.TextBoxPrinterExplanation.TabIndex = 3;
			// 
			// GuiWatcher1
			// 
			this.GuiWatcher1.ContentChanged += new System.EventHandler(this.GuiWatcher1_ContentChanged);
			// 
			// CheckBoxAllowMultiBook
			// 
			this.CheckBoxAllowMultiBook.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxAllowMultiBook.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxAllowMultiBook.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxAllowMultiBook.Location = new System.Drawing.Point(16, 192);
			this.CheckBoxAllowMultiBook.Name = "CheckBoxAllowMultiBook";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxAllowMultiBook, true);
			this.CheckBoxAllowMultiBook.Size = new System.Drawing.Size(271, 24);
			this.CheckBoxAllowMultiBook.TabIndex = 16;
			this.CheckBoxAllowMultiBook.Text = "Tillad søskende booking";
			this.CheckBoxAllowMultiBook.UseVisualStyleBackColor = false;
			// 
			// TextBoxName
			// 
			this.TextBoxName.Font = new System.Drawing.Font("Verdana", 8F);
			this.TextBoxName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxName.Location = new System.Drawing.Point(57, 23);
			this.TextBoxName.MaxLength = 50;
			this.TextBoxName.Name = "TextBoxName";
			this.GuiWatcher1.SetNotifyOnChange(this.TextBoxName, true);
			this.TextBoxName.Size = new System.Drawing.Size(168, 20);
			this.TextBoxName.TabIndex = 1;
			// 
			// ComboBoxKeyword
			// 
			this.ComboBoxKeyword.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxKeyword.Font = new System.Drawing.Font("Verdana", 8F);
			this.ComboBoxKeyword.Location = new System.Drawing.Point(288, 168);
			this.ComboBoxKeyword.MaxDropDownItems = 25;
			this.ComboBoxKeyword.Name = "ComboBoxKeyword";
			this.GuiWatcher1.SetNotifyOnChange(this.ComboBoxKeyword, true);
			this.ComboBoxKeyword.Size = new System.Drawing.Size(152, 21);
			this.ComboBoxKeyword.TabIndex = 15;
			// 
			// CheckBoxIsArchived
			// 
			this.CheckBoxIsArchived.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxIsArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxIsArchived.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxIsArchived.Location = new System.Drawing.Point(16, 211);
			this.CheckBoxIsArchived.Name = "CheckBoxIsArchived";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxIsArchived, true);
			this.CheckBoxIsArchived.Size = new System.Drawing.Size(271, 24);
			this.CheckBoxIsArchived.TabIndex = 17;
			this.CheckBoxIsArchived.Text = "Arkiveret - Bruges ikke til nye aftaler";
			this.CheckBoxIsArchived.UseVisualStyleBackColor = false;
			// 
			// ComboBoxChair
			// 
			this.ComboBoxChair.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxChair.Enabled = false;
			this.ComboBoxChair.Font = new System.Drawing.Font("Verdana", 8F);
			this.ComboBoxChair.Location = new System.Drawing.Point(288, 112);
			this.ComboBoxChair.MaxDropDownItems = 25;
			this.ComboBoxChair.Name = "ComboBoxChair";
			this.GuiWatcher1.SetNotifyOnChange(this.ComboBoxChair, true);
			this.ComboBoxChair.Size = new System.Drawing.Size(152, 21);
			this.ComboBoxChair.TabIndex = 11;
			// 
			// TextBoxOffset
			// 
			this.TextBoxOffset.Font = new System.Drawing.Font("Verdana", 8F);
			this.TextBoxOffset.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxOffset.Location = new System.Drawing.Point(269, 51);
			this.TextBoxOffset.Name = "TextBoxOffset";
			this.GuiWatcher1.SetNotifyOnChange(this.TextBoxOffset, true);
			this.TextBoxOffset.Size = new System.Drawing.Size(40, 20);
			this.TextBoxOffset.TabIndex = 5;
			// 
			// TextBoxDuration
			// 
			this.TextBoxDuration.Font = new System.Drawing.Font("Verdana", 8F);
			this.TextBoxDuration.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxDuration.Location = new System.Drawing.Point(269, 79);
			this.TextBoxDuration.Name = "TextBoxDuration";
			this.GuiWatcher1.SetNotifyOnChange(this.TextBoxDuration, true);
			this.TextBoxDuration.Size = new System.Drawing.Size(40, 20);
			this.TextBoxDuration.TabIndex = 8;
			// 
			// ComboBoxDentist
			// 
			this.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxDentist.Enabled = false;
			this.ComboBoxDentist.Font = new System.Drawing.Font("Verdana", 8F);
			this.ComboBoxDentist.Location = new System.Drawing.Point(288, 140);
			this.ComboBoxDentist.MaxDropDownItems = 25;
			this.ComboBoxDentist.Name = "ComboBoxDentist";
			this.GuiWatcher1.SetNotifyOnChange(this.ComboBoxDentist, true);
			this.ComboBoxDentist.Size = new System.Drawing.Size(152, 21);
			this.ComboBoxDentist.TabIndex = 13;
			// 
			// CheckBoxUseDefaultDentist
			// 
			this.CheckBoxUseDefaultDentist.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxUseDefaultDentist.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxUseDefaultDentist.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxUseDefaultDentist.Location = new System.Drawing.Point(16, 140);
			this.CheckBoxUseDefaultDentist.Name = "CheckBoxUseDefaultDentist";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxUseDefaultDentist, true);
			this.CheckBoxUseDefaultDentist.Size = new System.Drawing.Size(256, 24);
			this.CheckBoxUseDefaultDentist.TabIndex = 12;
			this.CheckBoxUseDefaultDentist.Text = "Denne aftaletype udføres typisk af:";
			this.CheckBoxUseDefaultDentist.UseVisualStyleBackColor = false;
			this.CheckBoxUseDefaultDentist.CheckedChanged += new System.EventHandler(this.CheckBoxUseDefaultDentist_CheckedChanged);
			// 
			// CheckBoxUseDefaultChair
			// 
			this.CheckBoxUseDefaultChair.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxUseDefaultChair.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxUseDefaultChair.Font = new System.Drawing.Font("Verdana", 8F);
			this.CheckBoxUseDefaultChair.Location = new System.Drawing.Point(16, 112);
			this.CheckBoxUseDefaultChair.Name = "CheckBoxUseDefaultChair";
			this.GuiWatcher1.SetNotifyOnChange(this.CheckBoxUseDefaultChair, true);
			this.CheckBoxUseDefaultChair.Size = new System.Drawing.Size(280, 24);
			this.CheckBoxUseDefaultChair.TabIndex = 10;
			this.CheckBoxUseDefaultChair.Text = "Til denne aftaletype skal typisk bruges stol:";
			this.CheckBoxUseDefaultChair.UseVisualStyleBackColor = false;
			this.CheckBoxUseDefaultChair.CheckedChanged += new System.EventHandler(this.CheckBoxUseDefaultChair_CheckedChanged);
			// 
			// checkBoxRequestHealthSchemaDefaultCheck
			// 
			this.checkBoxRequestHealthSchemaDefaultCheck.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxRequestHealthSchemaDefaultCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxRequestHealthSchemaDefaultCheck.Font = new System.Drawing.Font("Verdana", 8F);
			this.checkBoxRequestHealthSchemaDefaultCheck.Location = new System.Drawing.Point(16, 24);
			this.checkBoxRequestHealthSchemaDefaultCheck.Name = "checkBoxRequestHealthSchemaDefaultCheck";
			this.GuiWatcher1.SetNotifyOnChange(this.checkBoxRequestHealthSchemaDefaultCheck, true);
			this.checkBoxRequestHealthSchemaDefaultCheck.Size = new System.Drawing.Size(400, 32);
			this.checkBoxRequestHealthSchemaDefaultCheck.TabIndex = 0;
			this.checkBoxRequestHealthSchemaDefaultCheck.Text = "Forudfyldt hak i Aftalevinduet ved ”Anmod patient om at udfylde helbredsskema";
			this.checkBoxRequestHealthSchemaDefaultCheck.UseVisualStyleBackColor = false;
			this.checkBoxRequestHealthSchemaDefaultCheck.CheckedChanged += new System.EventHandler(this.checkBoxRequestHealthSchemaDefaultCheck_CheckedChanged);
			// 
			// checkBoxRequestHealthSchemaDefaultCheckDays
			// 
			this.checkBoxRequestHealthSchemaDefaultCheckDays.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxRequestHealthSchemaDefaultCheckDays.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxRequestHealthSchemaDefaultCheckDays.Font = new System.Drawing.Font("Verdana", 8F);
			this.checkBoxRequestHealthSchemaDefaultCheckDays.Location = new System.Drawing.Point(16, 62);
			this.checkBoxRequestHealthSchemaDefaultCheckDays.Name = "checkBoxRequestHealthSchemaDefaultCheckDays";
			this.GuiWatcher1.SetNotifyOnChange(this.checkBoxRequestHealthSchemaDefaultCheckDays, true);
			this.checkBoxRequestHealthSchemaDefaultCheckDays.Size = new System.Drawing.Size(288, 58);
			this.checkBoxRequestHealthSchemaDefaultCheckDays.TabIndex = 1;
			this.checkBoxRequestHealthSchemaDefaultCheckDays.Text = "Forudfyldt hak i Aftalevinduet ved ”Anmod patient om at udfylde helbredsskema” når" +
    " der er gået mere end følgende antal dage siden sidste modtaget helbredsskema fr" +
    "a patient:";
			this.checkBoxRequestHealthSchemaDefaultCheckDays.UseVisualStyleBackColor = false;
			this.checkBoxRequestHealthSchemaDefaultCheckDays.CheckedChanged += new System.EventHandler(this.checkBoxRequestHealthSchemaDefaultCheckDays_CheckedChanged);
			// 
			// textBoxRequestHealthSchemaDefaultCheckDays
			// 
			this.textBoxRequestHealthSchemaDefaultCheckDays.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxRequestHealthSchemaDefaultCheckDays.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxRequestHealthSchemaDefaultCheckDays.Location = new System.Drawing.Point(299, 100);
			this.textBoxRequestHealthSchemaDefaultCheckDays.Name = "textBoxRequestHealthSchemaDefaultCheckDays";
			this.GuiWatcher1.SetNotifyOnChange(this.textBoxRequestHealthSchemaDefaultCheckDays, true);
			this.textBoxRequestHealthSchemaDefaultCheckDays.Size = new System.Drawing.Size(66, 20);
			this.textBoxRequestHealthSchemaDefaultCheckDays.TabIndex = 9;
			// 
			// Label7
			// 
			this.Label7.BackColor = System.Drawing.Color.Transparent;
			this.Label7.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label7.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label7.Location = new System.Drawing.Point(31, 168);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(163, 24);
			this.Label7.TabIndex = 14;
			this.Label7.Text = "Kategori for aftaletypen:";
			// 
			// GroupBoxBookingTypeMain
			// 
			this.GroupBoxBookingTypeMain.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.GroupBoxBookingTypeMain.Controls.Add(this.TextBoxName);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label2);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label1);
			this.GroupBoxBookingTypeMain.Controls.Add(this.CheckBoxAllowMultiBook);
			this.GroupBoxBookingTypeMain.Controls.Add(this.ComboBoxKeyword);
			this.GroupBoxBookingTypeMain.Controls.Add(this.CheckBoxIsArchived);
			this.GroupBoxBookingTypeMain.Controls.Add(this.ButtonColor);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label7);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label3);
			this.GroupBoxBookingTypeMain.Controls.Add(this.ComboBoxChair);
			this.GroupBoxBookingTypeMain.Controls.Add(this.TextBoxOffset);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label4);
			this.GroupBoxBookingTypeMain.Controls.Add(this.CheckBoxUseDefaultDentist);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label5);
			this.GroupBoxBookingTypeMain.Controls.Add(this.CheckBoxUseDefaultChair);
			this.GroupBoxBookingTypeMain.Controls.Add(this.TextBoxDuration);
			this.GroupBoxBookingTypeMain.Controls.Add(this.Label6);
			this.GroupBoxBookingTypeMain.Controls.Add(this.ComboBoxDentist);
			this.GroupBoxBookingTypeMain.Location = new System.Drawing.Point(0, 0);
			this.GroupBoxBookingTypeMain.Name = "GroupBoxBookingTypeMain";
			this.GroupBoxBookingTypeMain.Size = new System.Drawing.Size(728, 254);
			this.GroupBoxBookingTypeMain.TabIndex = 3;
			this.GroupBoxBookingTypeMain.TabStop = false;
			this.GroupBoxBookingTypeMain.Text = "Stamdata";
			// 
			// Label2
			// 
			this.Label2.BackColor = System.Drawing.Color.Transparent;
			this.Label2.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label2.Location = new System.Drawing.Point(13, 25);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(40, 15);
			this.Label2.TabIndex = 0;
			this.Label2.Text = "Navn";
			// 
			// Label1
			// 
			this.Label1.BackColor = System.Drawing.Color.Transparent;
			this.Label1.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label1.Location = new System.Drawing.Point(266, 25);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(48, 15);
			this.Label1.TabIndex = 2;
			this.Label1.Text = "Farve";
			// 
			// ButtonColor
			// 
			this.ButtonColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.ButtonColor.Location = new System.Drawing.Point(318, 24);
			this.ButtonColor.Name = "ButtonColor";
			this.ButtonColor.Size = new System.Drawing.Size(123, 16);
			this.ButtonColor.TabIndex = 3;
			this.ButtonColor.Click += new System.EventHandler(this.ButtonColor_Click);
			// 
			// Label3
			// 
			this.Label3.BackColor = System.Drawing.Color.Transparent;
			this.Label3.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label3.Location = new System.Drawing.Point(13, 54);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(256, 24);
			this.Label3.TabIndex = 4;
			this.Label3.Text = "Aftaler af denne type, skal default foreslås ";
			// 
			// Label4
			// 
			this.Label4.BackColor = System.Drawing.Color.Transparent;
			this.Label4.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label4.Location = new System.Drawing.Point(310, 54);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(131, 20);
			this.Label4.TabIndex = 6;
			this.Label4.Text = "dage ude i fremtiden";
			// 
			// Label5
			// 
			this.Label5.BackColor = System.Drawing.Color.Transparent;
			this.Label5.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label5.Location = new System.Drawing.Point(13, 82);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(212, 24);
			this.Label5.TabIndex = 7;
			this.Label5.Text = "Aftaler af denne type tager typisk ";
			// 
			// Label6
			// 
			this.Label6.BackColor = System.Drawing.Color.Transparent;
			this.Label6.Font = new System.Drawing.Font("Verdana", 8F);
			this.Label6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.Label6.Location = new System.Drawing.Point(310, 82);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(64, 20);
			this.Label6.TabIndex = 9;
			this.Label6.Text = "minutter";
			// 
			// groupBoxHealthSchema
			// 
			this.groupBoxHealthSchema.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.groupBoxHealthSchema.Controls.Add(this.textBoxRequestHealthSchemaDefaultCheckDays);
			this.groupBoxHealthSchema.Controls.Add(this.checkBoxRequestHealthSchemaDefaultCheck);
			this.groupBoxHealthSchema.Controls.Add(this.checkBoxRequestHealthSchemaDefaultCheckDays);
			this.groupBoxHealthSchema.Location = new System.Drawing.Point(303, 418);
			this.groupBoxHealthSchema.Name = "groupBoxHealthSchema";
			this.groupBoxHealthSchema.Size = new System.Drawing.Size(425, 159);
			this.groupBoxHealthSchema.TabIndex = 6;
			this.groupBoxHealthSchema.TabStop = false;
			this.groupBoxHealthSchema.Text = "Helbredsskema";
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = true;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// BookingTypeAdminEditControl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.Controls.Add(this.groupBoxHealthSchema);
			this.Controls.Add(this.GroupBoxAllowCitizenAccess);
			this.Controls.Add(this.GroupBoxBookingTypePrint);
			this.Controls.Add(this.GroupBoxBookingTypeMain);
			this.Name = "BookingTypeAdminEditControl";
			this.Size = new System.Drawing.Size(728, 577);
			this.GroupBoxAllowCitizenAccess.ResumeLayout(false);
			this.GroupBoxBookingTypePrint.ResumeLayout(false);
			this.GroupBoxBookingTypePrint.PerformLayout();
			this.GroupBoxBookingTypeMain.ResumeLayout(false);
			this.GroupBoxBookingTypeMain.PerformLayout();
			this.groupBoxHealthSchema.ResumeLayout(false);
			this.groupBoxHealthSchema.PerformLayout();
			this.ResumeLayout(false);
		}
	}
}
