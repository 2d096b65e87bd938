/*
 * Fills one list row from the MessageObject in its Tag, producing a display string and an
 * underlying value for each column, in the order given by base.ColumnHeaders.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.CybeTor.NemSMS.UI.Messages
{
    public class MessagesListViewFormat : ListViewFormat
    {
        /// <summary>
        /// Columns are matched on lower-cased header text, so the two lists follow whatever column
        /// order the list has; an unknown header gets "?" in both. The Tag must be a MessageObject
        /// or the cast throws.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            List<string> colStrings = new List<string>();
            List<object> colObjects = new List<object>();

            MessageObject obj = (MessageObject)CLVI.Tag;

            foreach (ColumnHeader col in base.ColumnHeaders)
            {
                switch (col.Text.ToLower())
                {
                    case "dato":
                        // A null date shows as empty; otherwise, e.g., 5 March 2024 at 14:07 shows
                        // as "05-03-2024 14:07", while the NullableDateTime itself is kept as the
                        // value.
                        colStrings.Add((!obj.CreatedDate.IsNull) ? obj.CreatedDate.Value.ToString("dd-MM-yyyy HH:mm") : "");
                        colObjects.Add(obj.CreatedDate);
                        continue;
                    case "modtager":
                        colStrings.Add(obj.Identification);
                        colObjects.Add(obj.Identification);
                        continue;
                    case "emne":
                        colStrings.Add(obj.Subject);
                        colObjects.Add(obj.Subject);
                        continue;
                    case "status":
                        colStrings.Add(obj.Status);
                        colObjects.Add(obj.Status);
                        continue;
                    case "aftaleid":
                        // A missing booking shows as an empty string while the value list gets the
                        // null int?.
                        colStrings.Add(obj.BookingId.HasValue ? obj.BookingId.Value.ToString(): "");
                        colObjects.Add(obj.BookingId);
                        continue;
                    case "type":
                        colStrings.Add(obj.Type);
                        colObjects.Add(obj.Type);
                        continue;
                    case "bruger":
                        colStrings.Add(obj.UserName);
                        colObjects.Add(obj.UserName);
                        continue;
                    case "vedhæftede filer":
                        colStrings.Add(obj.Attachment);
                        colObjects.Add(obj.Attachment);
                        continue;
                    default:
                        colStrings.Add("?");
                        colObjects.Add("?");
                        continue;
                }
            }
            CLVI.Populate(colStrings, colObjects);
        }
    }
}
