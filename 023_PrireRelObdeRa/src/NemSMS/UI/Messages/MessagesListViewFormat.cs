using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.NemSMS.DL;
using PrireRel.NemSMS.DL.Entities;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.NemSMS.UI.Messages
{
    /// <summary>
    /// Fills a row of the messages list from a DKAL sending (DKALOutgoingMessageDataObject),
    /// choosing each cell by the lower-cased column header text. Recipient, type and subject come
    /// from the stored sending; date, status and user from the data object.
    /// </summary>
    public class MessagesListViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            DKALOutgoingMessageDataObject obj = (DKALOutgoingMessageDataObject)CLVI.Tag;
            AfsendelseType sending = Read(obj);
            List<string> strAL = new List<string>();
            List<object> objAL = new List<object>();

            foreach (ColumnHeader header in this.ListView.Columns)
            {
                string text;
                object sortKey = null;
                switch (header.Text.ToLower())
                {
                    case "dato":
                        text = obj.CreatedDate.IsNull ? "" : obj.CreatedDate.Value.ToString("dd-MM-yyyy HH:mm");
                        sortKey = obj.CreatedDate.IsNull ? new DateTime(1900, 01, 01) : obj.CreatedDate.Value;
                        break;
                    case "modtager":
                        text = sending.AfsendelseModtager.CPRnummerIdentifikator ?? sending.AfsendelseModtager.CVRnummerIdentifikator;
                        break;
                    case "type":
                        text = sending.MeddelelseTypeNavn == MeddelelseTypeNavnType.meddelelse ? "Digital Post" : "NemSMS";
                        break;
                    case "emne":
                        text = sending.MeddelelseTitelTekst ?? sending.MeddelelseServicebeskedTekst;
                        break;
                    case "status":
                        // No status code yet means the sending waits for DKAL; 200 is delivered.
                        text = obj.SendingStatusCode.IsNull ? "I kø" : obj.SendingStatusCode.Value == 200 ? "Afsendt" : "Fejl";
                        break;
                    case "bruger":
                        PersonObject person = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(obj.CreatedBy.ToString());
                        text = person != null ? person.Initials : "?";
                        break;
                    default:
                        text = "?";
                        break;
                }
                strAL.Add(text ?? "");
                objAL.Add(sortKey ?? text ?? "");
            }

            CLVI.Populate(strAL, objAL);
        }

        /// <summary>
        /// The sending as stored (XML declared UTF-8).
        /// </summary>
        internal static AfsendelseType Read(DKALOutgoingMessageDataObject message)
        {
            return NemSMSSerializer.Deserialize<AfsendelseType>(message.Sending, Encoding.UTF8);
        }

        /// <summary>
        /// The text of a sending: a digital post letter's content, else the service message.
        /// </summary>
        internal static string Text(AfsendelseType sending)
        {
            if (sending.MeddelelseIndholdData != null)
            {
                return Encoding.UTF8.GetString(sending.MeddelelseIndholdData);
            }
            return sending.MeddelelseServicebeskedTekst;
        }
    }
}
