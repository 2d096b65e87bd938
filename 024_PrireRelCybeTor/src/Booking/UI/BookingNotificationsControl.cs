/*
 * Builds, in code only, a view that lists the notifications of a booking in a details list with
 * nine fixed columns and puts two buttons in a strip along the bottom. No handlers are attached
 * and the list starts empty; the code that owns the control fills the list and wires the buttons
 * through the internal fields.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// The view of the booking notifications (M214): the notifications of a booking, with
    /// delete and cancel buttons.
    /// </summary>
    public class BookingNotificationsControl : UserControl
    {
        /// <summary>
        /// FullRowSelect with HideSelection off keeps the chosen row highlighted even while focus
        /// moves to one of the buttons.
        /// </summary>
        internal PrireRel.Controls.ListView CLV;
        internal PrireRel.Controls.Button ButtonDelete;
        internal PrireRel.Controls.Button ButtonCancel;

        /// <summary>
        /// Header texts in display order; each becomes a 100-pixel column, so subitems of the rows
        /// put into CLV line up with these headers by position.
        /// </summary>
        private static readonly string[] Columns = { "Cpr", "Dato/tid", "Aftalestatus", "Afsender", "Modtager", "Type", "Status", "Afsendt d.", "Antal forsøg tilbage" };

        public BookingNotificationsControl()
        {
            CLV = new PrireRel.Controls.ListView();
            ButtonDelete = new PrireRel.Controls.Button();
            ButtonCancel = new PrireRel.Controls.Button();
            Panel panelButtons = new Panel();
            SuspendLayout();

            CLV.Name = "CLV";
            CLV.Dock = DockStyle.Fill;
            CLV.View = View.Details;
            CLV.FullRowSelect = true;
            CLV.HideSelection = false;
            foreach (string column in Columns)
            {
                CLV.Columns.Add(column, 100);
            }

            ButtonDelete.Text = "&Slet";
            ButtonDelete.Location = new Point(4, 4);
            ButtonDelete.Size = new Size(80, 23);
            ButtonCancel.Text = "&Luk";
            ButtonCancel.Location = new Point(90, 4);
            ButtonCancel.Size = new Size(80, 23);
            panelButtons.Dock = DockStyle.Bottom;
            panelButtons.Height = 31;
            panelButtons.Controls.Add(ButtonDelete);
            panelButtons.Controls.Add(ButtonCancel);

            // The filling list is added before the bottom panel, so docking gives the panel its 31
            // pixels along the bottom first and the list takes the rest.
            Controls.Add(CLV);
            Controls.Add(panelButtons);
            Name = "BookingNotificationsControl";
            Size = new Size(700, 300);
            ResumeLayout(false);
        }
    }
}
