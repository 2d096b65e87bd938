/*
 * Builds in code the view for entering a series of bookings: a column of captioned inputs, each
 * made by one Row call, and OK and cancel buttons below them. Its only behaviour is turning Escape
 * into the RequestClose event, so the owner decides how the screen closes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// The view of the booking series (M4201): type, chair, dentist and status of the bookings,
    /// the first date and time, the duration, the number of bookings and the weeks between
    /// them. Escape asks the screen to close.
    /// </summary>
    public class RangedBooking : UserControl
    {
        internal PrireRel.Controls.ComboBox comboBoxBookingTypes, comboBoxChair, comboBoxDentist, comboBoxBookingStatus;
        internal DateTimePicker dateTimePickerStartDate, dateTimePickerStartTime;
        internal TextBox textBoxDuration, textBoxAmount, textBoxWeekOffset;
        internal PrireRel.Controls.Button ButtonOk, ButtonCancel;

        public event EventHandler RequestClose;

        public RangedBooking()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Escape is consumed and raised as RequestClose only when a handler is attached; with no
        /// handler, or for any other key, normal command-key processing runs.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (keyData == Keys.Escape && RequestClose != null)
            {
                RequestClose(this, EventArgs.Empty);
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>
        /// Puts a caption at x 8, 3 pixels below the row so it lines up with the input, and the
        /// input at x 132 with the given width, both directly on this control; callers space rows
        /// 26 pixels apart.
        /// </summary>
        private T Row<T>(string caption, T control, string name, int y, int width) where T : System.Windows.Forms.Control
        {
            Label label = new Label();
            label.Text = caption;
            label.Location = new Point(8, y + 3);
            label.Size = new Size(120, 16);
            control.Name = name;
            control.Location = new Point(132, y);
            control.Width = width;
            Controls.Add(label);
            Controls.Add(control);
            return control;
        }

        private PrireRel.Controls.ComboBox Combo(string caption, string name, int y)
        {
            PrireRel.Controls.ComboBox combo = Row(caption, new PrireRel.Controls.ComboBox(), name, y, 200);
            // DropDownList lets the user only pick from the items.
            combo.DropDownStyle = ComboBoxStyle.DropDownList;
            return combo;
        }

        private void InitializeComponent()
        {
            SuspendLayout();
            comboBoxBookingTypes = Combo("Aftaletype", "comboBoxBookingTypes", 8);
            comboBoxChair = Combo("Stol", "comboBoxChair", 34);
            comboBoxDentist = Combo("Behandler", "comboBoxDentist", 60);
            comboBoxBookingStatus = Combo("Status", "comboBoxBookingStatus", 86);
            dateTimePickerStartDate = Row("Første dato", new DateTimePicker(), "dateTimePickerStartDate", 112, 120);
            dateTimePickerStartDate.Format = DateTimePickerFormat.Short;
            dateTimePickerStartTime = Row("Starttid", new DateTimePicker(), "dateTimePickerStartTime", 138, 120);
            dateTimePickerStartTime.Format = DateTimePickerFormat.Custom;
            dateTimePickerStartTime.CustomFormat = "HH:mm";
            dateTimePickerStartTime.ShowUpDown = true;
            textBoxDuration = Row("Varighed (min)", new TextBox(), "textBoxDuration", 164, 60);
            textBoxAmount = Row("Antal aftaler", new TextBox(), "textBoxAmount", 190, 60);
            textBoxWeekOffset = Row("Uger imellem", new TextBox(), "textBoxWeekOffset", 216, 60);

            ButtonOk = new PrireRel.Controls.Button();
            ButtonOk.Name = "ButtonOk";
            ButtonOk.Text = "&OK";
            ButtonOk.SetBounds(132, 250, 90, 23);
            ButtonCancel = new PrireRel.Controls.Button();
            ButtonCancel.Name = "ButtonCancel";
            ButtonCancel.Text = "&Annuller";
            ButtonCancel.SetBounds(228, 250, 90, 23);
            Controls.Add(ButtonOk);
            Controls.Add(ButtonCancel);

            Name = "RangedBooking";
            Size = new Size(350, 285);
            ResumeLayout(false);
        }
    }
}
