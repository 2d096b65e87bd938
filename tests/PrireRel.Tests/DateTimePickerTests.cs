/*
 * Draws a custom-format HH:mm up/down DateTimePicker holding 9:30 into a 56×20 bitmap. It compares
 * the result pixel by pixel with "09:30" drawn in black on white in the picker's CalendarFont at
 * the top-left corner. The form is shown before drawing, and any differing pixel fails with its
 * coordinates.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using NUnit.Framework;

namespace PrireRel.Tests
{
    /// <summary>
    /// 022's DateTimePicker as the availability editors set their time fields: a custom format of
    /// hours and minutes with up/down.
    /// </summary>
    [TestFixture, Apartment(System.Threading.ApartmentState.STA)]
    public class DateTimePickerTests
    {
        [Test]
        public void ATimeFieldShowsItsHoursAndMinutes()
        {
            using (Form form = new Form())
            {
                // The date part is not shown in the HH:mm format; only 09:30 matters.
                PrireRel.Controls.DateTimePicker picker = new PrireRel.Controls.DateTimePicker
                {
                    CustomFormat = "HH:mm", Format = DateTimePickerFormat.Custom, ShowUpDown = true,
                    Size = new Size(56, 20), Value = new DateTime(1970, 1, 1, 9, 30, 0)
                };
                form.Controls.Add(picker);
                // Showing the form creates the control before DrawToBitmap renders it.
                form.Show();

                using (Bitmap shown = new Bitmap(56, 20))
                using (Bitmap time = new Bitmap(56, 20))
                {
                    picker.DrawToBitmap(shown, new Rectangle(0, 0, 56, 20));
                    using (Graphics g = Graphics.FromImage(time))
                    {
                        g.Clear(Color.White);
                        // The reference text starts at 0,0 with no offset, so the control must
                        // draw its text at exactly that spot for the pixels to agree.
                        g.DrawString("09:30", picker.CalendarFont, Brushes.Black, 0, 0);
                    }
                    for (int x = 0; x < 56; x++)
                        for (int y = 0; y < 20; y++)
                            Assert.AreEqual(time.GetPixel(x, y), shown.GetPixel(x, y), "pixel " + x + "," + y);
                }
            }
        }
    }
}
