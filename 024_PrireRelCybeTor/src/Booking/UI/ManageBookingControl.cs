/*
 * Builds the booking screen entirely in code: a tab control docked left for the patient and
 * siblings, a scrolling panel filling the middle for the booking and the free-time search, and a
 * button strip docked at the bottom. Small static helpers each create one control, name it, place
 * it and add it to a given parent, and most also put a caption label to its left, so each field is
 * a single call with caption, name and row position. Rows sit 26 pixels apart, with captions at x
 * 4 and inputs at x 108. No event handlers are attached here; the owner reaches every control
 * through the internal fields.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// The view of the booking screen (M212): the patient with notification choices and the
    /// siblings and their bookings on tabs to the left; the booking (clinic, chair, dentist,
    /// type, status, date, times, text, notes, warnings) and the search for free time slots to
    /// the right; the buttons below.
    /// </summary>
    public class ManageBookingControl : UserControl
    {
        /// <summary>
        /// Container that guiWatcher1 and toolTipCtrl are created in, so disposing it in Dispose
        /// disposes them too.
        /// </summary>
        private IContainer components;
        internal PrireRel.Controls.GUIWatcher guiWatcher1;
        internal ToolTip toolTipCtrl;
        internal TabControl TabControlEntity;
        internal TabPage tabPagePatient, tabPageSiblings, tabPageSiblingsBookings;
        internal TextBox TextBoxCpr, TextBoxPatientName, TextBoxPatientEmail, TextBoxPatientMobile, TextBoxPatientNotified, TextBoxPatientResponse;
        internal PrireRel.Controls.Button ButtonFindPatient;
        internal CheckBox CheckBoxAppointmentByEmail, CheckBoxAppointmentByLetter, CheckBoxAppointmentBySMS, checkBoxRequestHealthSchema;
        internal PrireRel.Controls.ListView listViewSiblings, listViewSiblingsBookings;
        internal Label labelSiblingNotAvailable, labelSiblingBookingNotAvailable;
        internal PrireRel.CybeTor.Controls.ClinicSelector ControlClinicSelector1;
        internal PrireRel.Controls.ComboBox ComboBoxChair, ComboBoxDentist, ComboBoxBookingType, ComboBoxStatus, ComboBoxHourMask, ComboBoxWeekMask, ComboBoxSearchAmount;
        internal PrireRel.Controls.Button ButtonMoreChairs, ButtonMoreDentists;
        internal DateTimePicker DateTimePickerDate, DateTimePickerStartTime, DateTimePickerMeetingTime, DateTimePickerPrintedTime, DateTimePickerBookingOffsetStartDate;
        internal TextBox TextBoxDuration, TextBoxDurationFind, TextBoxBookingText, TextBoxNotes, TextBoxWarnings;
        internal CheckBox CheckBoxEmergency, CheckBoxMonday, CheckBoxTuesday, CheckBoxWednesday, CheckBoxThursday, CheckBoxFriday, CheckBoxSaturday, CheckBoxSunday;
        internal PrireRel.Controls.Button ButtonFindFirstTimeSlot, ButtonFindMoreTimeSlots;
        internal PrireRel.Controls.Button ButtonOk, ButtonSavePrint, ButtonCloneBooking, ButtonNotificationHistory, ButtonCancel;

        public ManageBookingControl()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Shared placing step of every helper; it returns the control typed as passed in, so
        /// callers can set further properties without a cast.
        /// </summary>
        private static T Place<T>(System.Windows.Forms.Control parent, T control, string name, int x, int y, int width) where T : System.Windows.Forms.Control
        {
            control.Name = name;
            control.Location = new Point(x, y);
            control.Width = width;
            parent.Controls.Add(control);
            return control;
        }

        private static void Caption(System.Windows.Forms.Control parent, string text, int x, int y)
        {
            Label label = new Label();
            label.Text = text;
            // The label sits 3 pixels below the row so its text lines up with the input beside it,
            // and at 100 pixels wide it ends before inputs that start at x 108.
            label.Location = new Point(x, y + 3);
            label.Size = new Size(100, 16);
            parent.Controls.Add(label);
        }

        private static PrireRel.Controls.ComboBox Combo(System.Windows.Forms.Control parent, string caption, string name, int y)
        {
            Caption(parent, caption, 4, y);
            PrireRel.Controls.ComboBox combo = Place(parent, new PrireRel.Controls.ComboBox(), name, 108, y, 200);
            // DropDownList lets the user only pick one of the items, never type a value.
            combo.DropDownStyle = ComboBoxStyle.DropDownList;
            return combo;
        }

        private static DateTimePicker Picker(System.Windows.Forms.Control parent, string caption, string name, int y, bool time)
        {
            Caption(parent, caption, 4, y);
            DateTimePicker picker = Place(parent, new DateTimePicker(), name, 108, y, 120);
            // Time pickers show hours and minutes with an up-down spinner instead of a calendar;
            // date pickers use the short date format.
            if (time)
            {
                picker.Format = DateTimePickerFormat.Custom;
                picker.CustomFormat = "HH:mm";
                picker.ShowUpDown = true;
            }
            else
            {
                picker.Format = DateTimePickerFormat.Short;
            }
            return picker;
        }

        private static TextBox Text(System.Windows.Forms.Control parent, string caption, string name, int y, int width)
        {
            Caption(parent, caption, 4, y);
            return Place(parent, new TextBox(), name, 108, y, width);
        }

        private static PrireRel.Controls.Button Button(System.Windows.Forms.Control parent, string text, string name, int x, int y)
        {
            PrireRel.Controls.Button button = Place(parent, new PrireRel.Controls.Button(), name, x, y, 100);
            button.Text = text;
            // Every button from this helper is 100 by 23 pixels; the bottom strip places them 104
            // pixels apart, at x 4, 108, 212, 316 and 420.
            button.Height = 23;
            return button;
        }

        private static CheckBox Check(System.Windows.Forms.Control parent, string text, string name, int x, int y, int width)
        {
            CheckBox check = Place(parent, new CheckBox(), name, x, y, width);
            check.Text = text;
            return check;
        }

        /// <summary>
        /// Makes a details list with a check box on each row plus a label docked at the top and
        /// hidden; the caller adds both to a tab page and decides when the label is shown. The list
        /// starts with no columns or rows.
        /// </summary>
        private static PrireRel.Controls.ListView CheckList(string name, out Label notAvailable, string notAvailableName)
        {
            PrireRel.Controls.ListView list = new PrireRel.Controls.ListView();
            list.Name = name;
            list.Dock = DockStyle.Fill;
            list.View = View.Details;
            list.CheckBoxes = true;
            list.FullRowSelect = true;
            notAvailable = new Label();
            notAvailable.Name = notAvailableName;
            notAvailable.Dock = DockStyle.Top;
            notAvailable.Visible = false;
            return list;
        }

        /// <summary>
        /// The container is made first so guiWatcher1 and toolTipCtrl can belong to it. The filling
        /// panel is added to the control before the left tabs and the bottom strip, so those two
        /// dock first and the panel takes the remaining space. Only the controls named in the final
        /// loop are registered with guiWatcher1 through SetNotifyOnChange; the read-only patient
        /// fields, the sibling lists and the search fields are not. The search amount offers 5, 10,
        /// 20 and 50.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            guiWatcher1 = new PrireRel.Controls.GUIWatcher(components);
            toolTipCtrl = new ToolTip(components);
            SuspendLayout();

            // Left: patient, siblings and the siblings' bookings.
            TabControlEntity = new TabControl();
            TabControlEntity.Name = "TabControlEntity";
            TabControlEntity.Dock = DockStyle.Left;
            TabControlEntity.Width = 330;
            tabPagePatient = new TabPage("Patient");
            tabPagePatient.Name = "tabPagePatient";
            tabPageSiblings = new TabPage("Søskende");
            tabPageSiblings.Name = "tabPageSiblings";
            tabPageSiblingsBookings = new TabPage("Søskende Kommende aftaler");
            tabPageSiblingsBookings.Name = "tabPageSiblingsBookings";
            TabControlEntity.TabPages.AddRange(new TabPage[] { tabPagePatient, tabPageSiblings, tabPageSiblingsBookings });

            TextBoxCpr = Text(tabPagePatient, "Cpr", "TextBoxCpr", 8, 110);
            ButtonFindPatient = Button(tabPagePatient, "&Find patient", "ButtonFindPatient", 222, 7);
            TextBoxPatientName = Text(tabPagePatient, "Navn", "TextBoxPatientName", 34, 210);
            TextBoxPatientEmail = Text(tabPagePatient, "E-mail", "TextBoxPatientEmail", 60, 210);
            TextBoxPatientMobile = Text(tabPagePatient, "Mobil", "TextBoxPatientMobile", 86, 210);
            TextBoxPatientNotified = Text(tabPagePatient, "Indkaldt", "TextBoxPatientNotified", 112, 210);
            TextBoxPatientResponse = Text(tabPagePatient, "Svar", "TextBoxPatientResponse", 138, 210);
            TextBoxPatientNotified.ReadOnly = true;
            TextBoxPatientResponse.ReadOnly = true;
            Caption(tabPagePatient, "Indkaldelse", 4, 166);
            CheckBoxAppointmentByLetter = Check(tabPagePatient, "Brev", "CheckBoxAppointmentByLetter", 108, 166, 60);
            CheckBoxAppointmentByEmail = Check(tabPagePatient, "E-mail", "CheckBoxAppointmentByEmail", 170, 166, 70);
            CheckBoxAppointmentBySMS = Check(tabPagePatient, "SMS", "CheckBoxAppointmentBySMS", 242, 166, 60);
            checkBoxRequestHealthSchema = Check(tabPagePatient, "Anmod om helbredsskema", "checkBoxRequestHealthSchema", 108, 190, 210);

            listViewSiblings = CheckList("listViewSiblings", out labelSiblingNotAvailable, "labelSiblingNotAvailable");
            tabPageSiblings.Controls.Add(listViewSiblings);
            tabPageSiblings.Controls.Add(labelSiblingNotAvailable);
            listViewSiblingsBookings = CheckList("listViewSiblingsBookings", out labelSiblingBookingNotAvailable, "labelSiblingBookingNotAvailable");
            tabPageSiblingsBookings.Controls.Add(listViewSiblingsBookings);
            tabPageSiblingsBookings.Controls.Add(labelSiblingBookingNotAvailable);

            // Right: the booking and the search for free time slots.
            Panel panelBooking = new Panel();
            panelBooking.Dock = DockStyle.Fill;
            panelBooking.AutoScroll = true;
            Caption(panelBooking, "Klinik", 4, 8);
            ControlClinicSelector1 = Place(panelBooking, new PrireRel.CybeTor.Controls.ClinicSelector(), "ControlClinicSelector1", 108, 8, 200);
            ComboBoxChair = Combo(panelBooking, "Stol", "ComboBoxChair", 34);
            ButtonMoreChairs = Button(panelBooking, "Flere stole", "ButtonMoreChairs", 314, 33);
            ComboBoxDentist = Combo(panelBooking, "Behandler", "ComboBoxDentist", 60);
            ButtonMoreDentists = Button(panelBooking, "Flere behandlere", "ButtonMoreDentists", 314, 59);
            ComboBoxBookingType = Combo(panelBooking, "Aftaletype", "ComboBoxBookingType", 86);
            ComboBoxStatus = Combo(panelBooking, "Status", "ComboBoxStatus", 112);
            DateTimePickerDate = Picker(panelBooking, "Dato", "DateTimePickerDate", 138, false);
            DateTimePickerStartTime = Picker(panelBooking, "Starttid", "DateTimePickerStartTime", 164, true);
            DateTimePickerMeetingTime = Picker(panelBooking, "Mødetid", "DateTimePickerMeetingTime", 190, true);
            TextBoxDuration = Text(panelBooking, "Varighed (min)", "TextBoxDuration", 216, 60);
            DateTimePickerPrintedTime = Picker(panelBooking, "Udskrevet tid", "DateTimePickerPrintedTime", 242, true);
            CheckBoxEmergency = Check(panelBooking, "Akut", "CheckBoxEmergency", 314, 216, 80);
            TextBoxBookingText = Text(panelBooking, "Aftaletekst", "TextBoxBookingText", 268, 300);
            TextBoxNotes = Text(panelBooking, "Noter", "TextBoxNotes", 294, 300);
            TextBoxNotes.Multiline = true;
            TextBoxNotes.Height = 48;
            TextBoxWarnings = Text(panelBooking, "Advarsler", "TextBoxWarnings", 346, 300);
            TextBoxWarnings.Multiline = true;
            TextBoxWarnings.ReadOnly = true;
            TextBoxWarnings.Height = 48;

            GroupBox groupFind = new GroupBox();
            groupFind.Text = "Find ledig tid";
            groupFind.SetBounds(4, 400, 420, 160);
            panelBooking.Controls.Add(groupFind);
            DateTimePickerBookingOffsetStartDate = Picker(groupFind, "Fra dato", "DateTimePickerBookingOffsetStartDate", 18, false);
            TextBoxDurationFind = Text(groupFind, "Varighed (min)", "TextBoxDurationFind", 44, 60);
            ComboBoxHourMask = Combo(groupFind, "Tidspunkt", "ComboBoxHourMask", 70);
            ComboBoxWeekMask = Combo(groupFind, "Uger", "ComboBoxWeekMask", 96);
            CheckBoxMonday = Check(groupFind, "Ma", "CheckBoxMonday", 4, 124, 40);
            CheckBoxTuesday = Check(groupFind, "Ti", "CheckBoxTuesday", 46, 124, 40);
            CheckBoxWednesday = Check(groupFind, "On", "CheckBoxWednesday", 88, 124, 40);
            CheckBoxThursday = Check(groupFind, "To", "CheckBoxThursday", 130, 124, 40);
            CheckBoxFriday = Check(groupFind, "Fr", "CheckBoxFriday", 172, 124, 40);
            CheckBoxSaturday = Check(groupFind, "Lø", "CheckBoxSaturday", 214, 124, 40);
            CheckBoxSunday = Check(groupFind, "Sø", "CheckBoxSunday", 256, 124, 40);
            ButtonFindFirstTimeSlot = Button(groupFind, "Første ledige", "ButtonFindFirstTimeSlot", 314, 17);
            ButtonFindMoreTimeSlots = Button(groupFind, "Flere ledige", "ButtonFindMoreTimeSlots", 314, 43);
            ComboBoxSearchAmount = Place(groupFind, new PrireRel.Controls.ComboBox(), "ComboBoxSearchAmount", 314, 70, 100);
            ComboBoxSearchAmount.Items.AddRange(new object[] { "5", "10", "20", "50" });

            // Bottom: the buttons.
            Panel panelButtons = new Panel();
            panelButtons.Dock = DockStyle.Bottom;
            panelButtons.Height = 32;
            ButtonOk = Button(panelButtons, "&OK", "ButtonOk", 4, 4);
            ButtonSavePrint = Button(panelButtons, "Gem og &udskriv", "ButtonSavePrint", 108, 4);
            ButtonCloneBooking = Button(panelButtons, "&Kopier aftale", "ButtonCloneBooking", 212, 4);
            ButtonNotificationHistory = Button(panelButtons, "&Beskeder", "ButtonNotificationHistory", 316, 4);
            ButtonCancel = Button(panelButtons, "&Annuller", "ButtonCancel", 420, 4);

            foreach (System.Windows.Forms.Control control in new System.Windows.Forms.Control[] { TextBoxCpr, TextBoxPatientName, TextBoxPatientEmail, TextBoxPatientMobile, CheckBoxAppointmentByEmail, CheckBoxAppointmentByLetter, CheckBoxAppointmentBySMS, checkBoxRequestHealthSchema,
                ComboBoxChair, ComboBoxDentist, ComboBoxBookingType, ComboBoxStatus, DateTimePickerDate, DateTimePickerStartTime, DateTimePickerMeetingTime, DateTimePickerPrintedTime, TextBoxDuration, TextBoxBookingText, TextBoxNotes, CheckBoxEmergency })
            {
                guiWatcher1.SetNotifyOnChange(control, true);
            }

            Controls.Add(panelBooking);
            Controls.Add(TabControlEntity);
            Controls.Add(panelButtons);
            Name = "ManageBookingControl";
            Size = new Size(780, 620);
            ResumeLayout(false);
        }
    }
}
