/*
 * Builds the displayed texts and data values for one list item per notification template, walking
 * ColumnHeaders in order and choosing each cell by the header's text. The "bookingStatus" keyword
 * is loaded once in the constructor and turns each template's booking status into text. Populate
 * expects CLVI.Tag to hold a BookingNotificationTemplateObject, and a Tag of another type makes
 * the cast throw.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.CybeTor.BookingNotificationTemplate.DL;
using PrireRel.General;
using PrireRel.Data;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Admin.UI.BookingNotificationTemplate
{
    public class BookingNotificationTemplateAdminViewFormat : PrireRel.Controls.ListViewFormat
    {

        /// <summary>
        /// Fetched once per format instance and reused for every row, so status lookups need no
        /// further calls to the data manager.
        /// </summary>
        private Keyword kw;

        public BookingNotificationTemplateAdminViewFormat()
        {
            kw = DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus");
        }

        #region ListViewFormat Members
        public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
        {
            BookingNotificationTemplateObject bookingNotificationTemplateObject = (BookingNotificationTemplateObject)CLVI.Tag;

            // row holds the displayed texts and dataRow the matching values. Every branch,
            // including default, adds exactly one entry to each list, so both stay aligned with
            // the headers.
            List<string> row = new List<string>();
            List<object> dataRow = new List<object>();
            foreach (ColumnHeader columnHeader in ColumnHeaders)
            {

                // Headers are matched in lowercase, so "ID" hits "id". Any header not listed falls
                // through to "?".
                switch (columnHeader.Text.ToLower())
                {
                    case "id":
                        row.Add(bookingNotificationTemplateObject.BookingNotificationTemplateId.ToString());
                        // The ID column is the only one whose data value is not a string; it keeps
                        // the ID itself.
                        dataRow.Add(bookingNotificationTemplateObject.BookingNotificationTemplateId);
                        break;
                    case "aftale status":
                        {
                            String bookingStatus = "";
                            // Manual schema requests leave the status cell blank. Every other type
                            // looks up the keyword item text for the status's string form.
                            if (bookingNotificationTemplateObject.BookingNotificationTemplateType == BookingNotificationTemplateTypes.SchemaRequestManual)
                                bookingStatus = "";
                            else
                                bookingStatus = kw.GetItemText(bookingNotificationTemplateObject.BookingStatus.ToString());
                                
                            row.Add(bookingStatus);
                            dataRow.Add(bookingStatus);
                        }
                        break;
                    case "type":
                        row.Add(bookingNotificationTemplateObject.BookingNotificationTemplateTypeAsText);
                        dataRow.Add(bookingNotificationTemplateObject.BookingNotificationTemplateTypeAsText);
                        break;
                    case "media":
                        {
                            var mediaText = "";
                            // Only media IDs 3 (SMS) and 2 (Email) have names. Any other ID, for
                            // example 1, shows "Invalid".
                            switch(bookingNotificationTemplateObject.MediaId)
                            {
                                case (3):
                                    mediaText = "SMS";
                                    break;
                                case (2):
                                    mediaText = "Email";
                                    break;
                                default:
                                    mediaText = "Invalid";
                                    break;

                            }
                            row.Add(mediaText);
                            dataRow.Add(mediaText);
                            break;
                        }
                    case "skema":
                        {
                            var schemaText = "";
                            // Both schema-request types show the description of
                            // RequestSchemas.HealthSchema, and every other type leaves the cell
                            // blank.
                            if (bookingNotificationTemplateObject.BookingNotificationTemplateType == BookingNotificationTemplateTypes.SchemaRequestManual ||
                                bookingNotificationTemplateObject.BookingNotificationTemplateType == BookingNotificationTemplateTypes.SchemaRequest)
                            {
                                schemaText = EnumHelper.GetEnumDescriptionText(RequestSchemas.HealthSchema);
                            }
                            else
                            {
                                schemaText = "";
                            }

                                row.Add(schemaText);
                            dataRow.Add(schemaText);
                            break;
                        }
                    default:
                        row.Add("?");
                        dataRow.Add("?");
                        break;
                }
            }
            // Called once, after all headers are processed, with two lists whose entries follow
            // header order.
            CLVI.Populate(row, dataRow);
        }
        #endregion
    }

}
