using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.NemSMS.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.NemSMS.BM;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.NemSMS.UI
{
    /// <summary>
    /// M1120, "Brevflet til Digital Post": one digital post letter to each patient of the merge
    /// data ("csvMergeData": fields split by ";", records by CRLF, the first record naming the
    /// fields, among them patientId and cpr). The subject and the text may hold merge fields,
    /// written [field], which each patient's values replace. Each letter is sent to the patient's
    /// digital post recipients (M1100) and kept among the patient's documents; the list shows,
    /// per patient, whether it was stored and sent, or that the patient has no recipient.
    /// </summary>
    public class MailMergeDigitalPostUIP : ToolContextUIPBase
    {
        private UserControl ctrl;
        private ListView listRecipients;
        private TextBox textSubject;
        private TextBox textContent;
        private ListBox listFields;
        private string[] fields;
        private List<string[]> records;
        private bool sent;

        public MailMergeDigitalPostUIP()
        {
            FunctionID = "M1120";
            FunctionName = "Brevflet til Digital Post";
        }

        public override bool QueryClose()
        {
            return true;
        }

        public override void Dispose()
        {
            base.Dispose(true);
        }

        public override void OnUIPActivated()
        {
        }

        public override void startFunction()
        {
            throw new NotSupportedException("Brevflet til Digital Post cannot be invoked without merge data");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            ctrl = new UserControl { Size = new Size(700, 470) };
            MainControl = ctrl;
            setWrappingContext(enumUIPContext.Tool);
            MenuItemApply.Enabled = false;
            MenuItemCancel.Click += (sender, e) => Close();
            MenuItemEscapeKey = MenuItemCancel;
            MenuItemOK.Click += OnSend;

            List<string[]> data = Records(args["csvMergeData"] as string);
            fields = data.Count > 0 ? data[0] : new string[0];
            records = data.Skip(1).ToList();

            ctrl.Controls.Add(new Label { Text = "Status for modtagere", Location = new Point(10, 8), AutoSize = true });
            listRecipients = new ListView { View = View.Details, FullRowSelect = true, Location = new Point(10, 28), Size = new Size(680, 170) };
            listRecipients.Columns.Add("CPR", 100);
            listRecipients.Columns.Add("Navn", 220);
            listRecipients.Columns.Add("Gemt i dokumentskab", 140);
            listRecipients.Columns.Add("Afsendt til Digital Post", 190);
            foreach (string[] record in records)
            {
                listRecipients.Items.Add(new ListViewItem(new string[] { Value(record, "cpr"), (Value(record, "firstName") + " " + Value(record, "lastName")).Trim(), "", "" }));
            }

            ctrl.Controls.Add(new Label { Text = "Emne", Location = new Point(10, 213), AutoSize = true });
            textSubject = new TextBox { Location = new Point(80, 210), Width = 420 };
            ctrl.Controls.Add(new Label { Text = "Tekst", Location = new Point(10, 243), AutoSize = true });
            textContent = new TextBox { Multiline = true, ScrollBars = ScrollBars.Vertical, Location = new Point(80, 240), Size = new Size(420, 220) };
            ctrl.Controls.Add(new Label { Text = "Flettefelter (dobbeltklik)", Location = new Point(510, 213), AutoSize = true });
            listFields = new ListBox { Location = new Point(510, 240), Size = new Size(180, 220) };
            listFields.Items.AddRange(fields.Where(f => f.Length > 0).ToArray());
            listFields.DoubleClick += (sender, e) =>
            {
                if (listFields.SelectedItem != null)
                {
                    textContent.SelectedText = "[" + listFields.SelectedItem + "]";
                    textContent.Focus();
                }
            };
            ctrl.Controls.AddRange(new Control[] { listRecipients, textSubject, textContent, listFields });
        }

        /// <summary>
        /// The records of the merge data, each split into its fields; a field's surrounding quotes
        /// are dropped.
        /// </summary>
        public static List<string[]> Records(string csvMergeData)
        {
            return (csvMergeData ?? "").Split(new string[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries)
                .Select(line => line.Split(';').Select(f => f.Length >= 2 && f.StartsWith("\"") && f.EndsWith("\"") ? f.Substring(1, f.Length - 2) : f).ToArray())
                .ToList();
        }

        /// <summary>
        /// The text with each [field] of the merge data's fields replaced by the record's value.
        /// </summary>
        public static string Merge(string text, string[] fields, string[] record)
        {
            for (int i = 0; i < fields.Length && i < record.Length; i++)
            {
                if (fields[i].Length > 0)
                {
                    text = text.Replace("[" + fields[i] + "]", record[i]);
                }
            }
            return text;
        }

        private string Value(string[] record, string field)
        {
            int i = Array.IndexOf(fields, field);
            return i >= 0 && i < record.Length ? record[i] : "";
        }

        /// <summary>
        /// Sends once: a letter to each patient with digital post recipients. Without a subject or
        /// a text nothing is sent and the user is told.
        /// </summary>
        private void OnSend(object sender, EventArgs e)
        {
            if (sent)
            {
                Close();
                return;
            }
            if (textSubject.Text.Trim().Length == 0)
            {
                MessageBox.Show("Skriv et emne.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            if (textContent.Text.Trim().Length == 0)
            {
                MessageBox.Show("Skriv brevets tekst.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            sent = true;
            NemSMSHelper helper = new NemSMSHelper();
            int userId = LoggedUserProfile.UserId;
            for (int i = 0; i < records.Count; i++)
            {
                ListViewItem item = listRecipients.Items[i];
                PatientObject patient = DataManagerFactory.PatientDataManager.GetObjectByID(Value(records[i], "patientId")) as PatientObject;
                List<string> recipients = patient != null ? NemSMSPatientUtils.GetDigitalPostRecipientCprs(patient) : new List<string>();
                if (recipients.Count == 0)
                {
                    item.SubItems[3].Text = "Ingen modtager af digital post";
                    continue;
                }
                string subject = Merge(textSubject.Text, fields, records[i]);
                string textFile = helper.SaveToTempFile(Merge(textContent.Text, fields, records[i]),
                    string.Format("DigitalPost-{0}-{1}.txt", patient.Cpr, DateTime.Now.ToString("yyyyMMdd_HHmm")));
                List<DKALOutgoingMessageDataObject> messages = helper.CreateDocumentMessage(patient.Cpr, recipients, subject, textFile, false, userId);
                string error = helper.AddToDocumentStoreAndAssociateWithSentMessages(patient.PatientId, textFile, subject, "Digital post", messages);
                item.SubItems[2].Text = error == null ? "Ja" : error;
                item.SubItems[3].Text = messages.Count > 0 ? "Ja (" + string.Join(", ", recipients) + ")" : "Nej";
            }
            textSubject.Enabled = textContent.Enabled = listFields.Enabled = false;
        }
    }
}
