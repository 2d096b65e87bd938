/*
 * Fills an admin list row for a booking type: Populate casts the row's Tag to BookingTypeObject
 * and shows its Description as the row text.
 */
using System;
using PrireRel.Controls;

namespace PrireRel.General
{
    public class BookingTypeViewFormatAdmin
        : PrireRel.Controls.ListViewFormat
    {

        public BookingTypeViewFormatAdmin()
        { }

        public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
        {
            BookingTypeObject ABO = (BookingTypeObject)CLVI.Tag;
            CLVI.Text = Convert.ToString(ABO.Description);
        }
    }
}
