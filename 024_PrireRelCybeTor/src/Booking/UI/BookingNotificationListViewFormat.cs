/*
 * Fills one list-view row per booking notification. For each column, matched by its header text in
 * lower case, Populate adds a display string to strAL and a sort value to objAL, then hands both
 * lists to the item. Cells that need names look them up per row: the patient for the CPR, the
 * dentist for the sender, and the keyword list for the booking status.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Booking.UI
{
    public class BookingNotificationListViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            BookingNotificationObject obj = (CLVI.Tag as BookingNotificationObject);
            List<string> strAL = new List<string>();
            List<object> objAL = new List<object>();

            // Each matched case adds exactly one entry to both lists, so strAL and objAL stay
            // equal in length and in column order; a header that matches no case adds nothing to
            // either list.
            foreach (ColumnHeader header in this.ListView.Columns)
            {
                // ToLower makes the match case-insensitive, so a header "CPR" or "Cpr" still
                // reaches the "cpr" case.
                switch (header.Text.ToLower())
                {
                    case "cpr":
                        // Looks up the patient per row.
                        var cpr = GetEntityCpr(obj.EntityId.ToString());
                        strAL.Add(cpr);
                        objAL.Add(cpr);
                        break;
                    case "dato/tid":
                        strAL.Add(obj.CreatedDateTime.ToString("dd-MM-yyyy HH:mm"));
                        // The sort value is the DateTime itself, so the column sorts by time
                        // rather than by the "dd-MM-yyyy HH:mm" text, which would order by day
                        // first.
                        objAL.Add(obj.CreatedDateTime);
                        break;
                    case "aftalestatus":
                        string bookingStatusName = "?";
                        var bookingStatus = DataManagerFactory.KeywordDataManager.BookingStatus;
                        // When the keyword data manager has no booking status list, the cell keeps
                        // "?" instead of a status name.
                        if (bookingStatus != null)
                            bookingStatusName = bookingStatus.GetItemText(obj.BookingStatus.ToString());
                        strAL.Add(bookingStatusName);
                        objAL.Add(bookingStatusName);
                        break;
                    case "afsender":
                        string senderName = "?";
                        // Shows the sender's initials, or "?" when no dentist matches CreatedBy.
                        DentistObject person = (DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(obj.CreatedBy.ToString());
                        if (person != null)
                            senderName = person.Initials;
                        strAL.Add(senderName);
                        objAL.Add(senderName);
                        break;
                    case "modtager":
                        strAL.Add(obj.ToAddress);
                        objAL.Add(obj.ToAddress);
                        break;
                    case "type":
                        string type = "?";
                        // Only codes 2 (Email) and 3 (SMS) have names; any other type code shows
                        // "?".
                        switch (obj.BookingNotificationType)
                        {
                            case 2:
                                type = "Email";
                                break;
                            case 3:
                                type = "SMS";
                                break;
                            default:
                                break;
                        }
                        strAL.Add(type);
                        objAL.Add(type);
                        break;
                    case "status":
                        string status = "?";
                        // Codes 0 to 3 map to queued, sent, retrying and given up; any other
                        // status code leaves "?".
                        switch (obj.Status)
                        {
                            case 3:
                                status = "Opgivet";
                                break;
                            case 2:
                                status = "Prøver igen";
                                break;
                            case 1:
                                status = "Afsendt";
                                break;
                            case 0:
                                status = "I kø";
                                break;
                        }
                        strAL.Add(status);
                        objAL.Add(status);
                        break;
                    case "afsendt d.":
                        // Only status 1 (sent) shows the completion time. Other rows show empty
                        // text with a fixed early DateTime as sort value, so they sort before
                        // every real send time.
                        if (obj.Status == 1)
                        {
                            strAL.Add(obj.CompletedDateTime.Value.ToString("dd-MM-yyyy HH:mm"));
                            objAL.Add(obj.CompletedDateTime.Value);
                        }
                        else
                        {
                            strAL.Add("");
                            objAL.Add(new DateTime(1900, 01, 01));
                        }
                        break;
                    case "antal forsøg tilbage":
                        strAL.Add(obj.RetriesLeft.ToString());
                        // The count is stored as a number, so 10 sorts after 9 rather than before
                        // it as text would.
                        objAL.Add(obj.RetriesLeft);
                        break;
                }
            }

            CLVI.Populate(strAL, objAL);
        }

        /// <summary>
        /// Returns the patient's CPR, formatted; if no patient has this ID the raw entity ID is
        /// shown instead.
        /// </summary>
        private string GetEntityCpr(string entityId)
        {
            // The notification's entity ID is used directly as the patient ID for the lookup.
            var patient = (PatientObject)DataManagerFactory.PatientDataManager.GetObjectByID(entityId);
            if (patient != null)
                return Formatter.MassageCPRString(patient.Cpr);

            // No patient found: the raw entity ID stands in the CPR column, both as text and as
            // sort value.
            return entityId;
        }
    }
}
