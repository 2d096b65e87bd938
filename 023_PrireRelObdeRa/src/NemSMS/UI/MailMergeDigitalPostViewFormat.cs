using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.NemSMS.UI
{
    /// <summary>
    /// A recipient of the digital post merge (M1120): the child or parent, and whether its letter was
    /// stored among its documents and sent, or why not (Failed).
    /// </summary>
    public class MailMergeDigitalPostRow
    {
        public IPerson Person { get; set; }
        public string Saved { get; set; }
        public string Sent { get; set; }
        public bool Failed { get; set; }
    }

    /// <summary>
    /// Fills a row of the merge's recipient list, matched on the lower-cased header text.
    /// </summary>
    public class MailMergeDigitalPostViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            MailMergeDigitalPostRow row = (MailMergeDigitalPostRow)CLVI.Tag;
            List<string> strAL = new List<string>();
            foreach (ColumnHeader header in this.ListView.Columns)
            {
                switch (header.Text.ToLower())
                {
                    case "cpr":
                        strAL.Add(PrireRel.Framework.Formatter.MassageCPRString(row.Person.PersonCpr));
                        break;
                    case "navn":
                        strAL.Add(row.Person.PersonFullName);
                        break;
                    case "gemt i dokumentskab":
                        strAL.Add(row.Saved ?? "");
                        break;
                    case "afsendt til digital post":
                        strAL.Add(row.Sent ?? "");
                        break;
                    default:
                        strAL.Add("");
                        break;
                }
            }
            CLVI.Populate(strAL, new List<object>(strAL));
        }
    }
}
