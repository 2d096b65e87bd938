/*
 * Fills one list-view row for a sibling's booking, building display text and a matching sort
 * object for each column. Columns are matched by their lower-cased header text. The row's checkbox
 * is ticked only for the booking whose id was given to the constructor. CPR text is formatted once
 * before the column loop, and the result is reused by the CPR column.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using log4net;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.CybeTor.Booking.DL;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// Displays selected String properties on list control
    /// </summary>
    public class SiblingBookingsListViewFormat : ListViewFormat
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// The id that each row's SiblingsBookingId is compared against. When it is null or empty,
        /// no row is checked.
        /// </summary>
        private readonly string _siblingsBookingId;

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="siblingsBookingId">BookingId for the booking that is currently being updated</param>
        public SiblingBookingsListViewFormat(string siblingsBookingId)
        {
            _siblingsBookingId = siblingsBookingId;
        }

        /// <summary>
        /// Populates item
        /// </summary>
        /// <param name="CLVI"></param>
        public override void Populate(CleverListViewItem CLVI)
        {
            // The item's Tag must hold a SiblingBooking, otherwise the cast throws
            // InvalidCastException.
            var DataItem = (SiblingBooking)CLVI.Tag;

            var Strings = new List<String>();
            var Objects = new List<object>();

            var cpr = Formatter.MassageCPRString(DataItem.SiblingCpr);

            // Do not show check if not current booking
            CLVI.Checked = !string.IsNullOrEmpty(_siblingsBookingId) 
                        && DataItem.SiblingsBookingId == _siblingsBookingId;

            // Strings and Objects grow in step, one pair for each recognised header in header
            // order. A header not named in the switch adds nothing to either list.
            foreach (var header in ColumnHeaders)
            {
                switch (header.Text.ToLower())
                {
                    // The unnamed column is the checkbox column. Its text is a blank, and its
                    // object records whether this row is the current booking.
                    case "":
                        Strings.Add(" ");
                        Objects.Add(DataItem.SiblingsBookingId == _siblingsBookingId);
                        break;
                    case "navn":
                        Strings.Add(DataItem.SiblingName);
                        Objects.Add(DataItem.SiblingName);
                        break;
                    case "cpr":
                        Strings.Add(cpr);
                        Objects.Add(cpr);
                        break;
                    case "varighed":
                        Strings.Add(DataItem.Duration.ToString());
                        Objects.Add(DataItem.Duration.ToString());
                        break;
                    case "starttid":
                        // Shown as day-month-year with 24-hour time. The sort object is the
                        // DateTime itself, so ordering is chronological.
                        Strings.Add(DataItem.StartTime.ToString("dd-MM-yyyy HH:mm"));
                        Objects.Add(DataItem.StartTime);
                        break;
                    case "aftaletype":
                        Strings.Add(DataItem.BookingType);
                        Objects.Add(DataItem.BookingType);
                        break;
                    case "status":
                        Strings.Add(DataItem.BookingStatus);
                        Objects.Add(DataItem.BookingStatus);
                        break;
                    case "beh.":
                        Strings.Add(DataItem.Dentist);
                        Objects.Add(DataItem.Dentist);
                        break;
                    case "klinik":
                        Strings.Add(DataItem.Clinic);
                        Objects.Add(DataItem.Clinic);
                        break;
                    case "risikoprofil":
                        Strings.Add(DataItem.RiskProfile);
                        Objects.Add(DataItem.RiskProfile);
                        break;
                }
            }

            // The row receives the display texts and the per-column objects together.
            CLVI.Populate(Strings, Objects);
        }
    }
}
