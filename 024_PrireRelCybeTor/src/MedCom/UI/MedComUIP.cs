/*
 * Lists the stored MedCom message headers newest first, shows the chosen message's subject and
 * text, and sends a new letter about a patient to a chosen contact. startFunction builds the
 * controls in code, fills the receiver list and loads the headers. Typing a CPR number looks the
 * patient up, and selecting a row reads that message's XML. OnSend checks the input with
 * MedComLetter.Refusal and stores a message and then a header under one new envelope id. It then
 * reloads the list, so the new letter shows at the top.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.MedCom.BM;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.MedCom.UI
{
    /// <summary>
    /// M160F, "MedCom" (Vis > MedCom of the main window): the MedCom messages (their headers) with
    /// the selected one's letter, and a new letter about a patient (by CPR number) to one of the
    /// MedCom contacts, sent as a message and its header (MedComLetter). A letter without a
    /// receiver, patient or text is refused.
    /// </summary>
    public class MedComUIP : BlankContextUIPBase
    {
        private UserControl ctrl;
        private ListView listMessages;
        private TextBox textLetter;
        private ComboBox comboReceiver;
        private TextBox textCpr;
        private Label labelPatient;
        private TextBox textSubject;
        private TextBox textBody;
        private Button buttonSend;

        public MedComUIP()
        {
            // FunctionName also titles the refusal message box in OnSend.
            FunctionID = "M160F";
            FunctionName = "MedCom";
        }

        public override void startFunction()
        {
            // Starting without arguments is the same as starting with null arguments.
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            ctrl = new UserControl { Size = new Size(760, 540) };

            ctrl.Controls.Add(new Label { Text = "Beskeder", Location = new Point(10, 8), AutoSize = true });
            listMessages = new ListView { View = View.Details, FullRowSelect = true, HideSelection = false, MultiSelect = false, Location = new Point(10, 28), Size = new Size(740, 190) };
            listMessages.Columns.Add("Sendt", 120);
            listMessages.Columns.Add("Modtager", 200);
            listMessages.Columns.Add("EAN", 110);
            listMessages.Columns.Add("CPR", 90);
            listMessages.Columns.Add("Patient", 150);
            listMessages.Columns.Add("Kvittering", 65);
            listMessages.SelectedIndexChanged += (sender, e) => ShowLetter();
            textLetter = new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical, Location = new Point(10, 225), Size = new Size(740, 80) };
            ctrl.Controls.AddRange(new Control[] { listMessages, textLetter });

            GroupBox groupLetter = new GroupBox { Text = "Nyt brev", Location = new Point(10, 315), Size = new Size(740, 215) };
            groupLetter.Controls.Add(new Label { Text = "Modtager", Location = new Point(10, 25), AutoSize = true });
            comboReceiver = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(90, 22), Width = 400 };
            groupLetter.Controls.Add(new Label { Text = "CPR-nr.", Location = new Point(10, 55), AutoSize = true });
            textCpr = new TextBox { Location = new Point(90, 52), Width = 110 };
            labelPatient = new Label { Location = new Point(210, 55), AutoSize = true };
            groupLetter.Controls.Add(new Label { Text = "Emne", Location = new Point(10, 85), AutoSize = true });
            textSubject = new TextBox { Location = new Point(90, 82), Width = 400 };
            groupLetter.Controls.Add(new Label { Text = "Tekst", Location = new Point(10, 115), AutoSize = true });
            textBody = new TextBox { Multiline = true, ScrollBars = ScrollBars.Vertical, Location = new Point(90, 112), Size = new Size(540, 90) };
            buttonSend = new Button { Text = "&Send", Location = new Point(645, 177), Size = new Size(85, 25) };
            groupLetter.Controls.AddRange(new Control[] { comboReceiver, textCpr, labelPatient, textSubject, textBody, buttonSend });
            ctrl.Controls.Add(groupLetter);
            // The control becomes the main control before the receiver list and the headers are
            // loaded.
            MainControl = ctrl;

            // The first choice is no receiver.
            comboReceiver.Items.Add("");
            foreach (MedComContactObject contact in DataManagerFactory.medComContactDataManager.GetDataList().ToArray())
            {
                comboReceiver.Items.Add(new Receiver(contact));
            }
            comboReceiver.SelectedIndex = 0;
            // The lookup runs on every keystroke but only reaches the database once ten digits
            // remain; otherwise the name label is emptied.
            textCpr.TextChanged += (sender, e) =>
            {
                PatientObject patient = FindPatient();
                labelPatient.Text = patient != null ? patient.FullName : "";
            };
            buttonSend.Click += OnSend;

            MenuItemEscapeKey = new CommandBase();
            // Escape closes the function.
            MenuItemEscapeKey.Click += (sender, e) => Close();

            ShowMessages();
        }

        /// <summary>
        /// Wraps a contact so the combo box shows a readable name while OnSend can still get the
        /// contact object back.
        /// </summary>
        private sealed class Receiver
        {
            public readonly MedComContactObject Contact;

            public Receiver(MedComContactObject contact)
            {
                Contact = contact;
            }

            public override string ToString()
            {
                // Empty name parts are dropped, so organisation "A", no department, unit "B" and
                // EAN "X" show as "A, B (X)".
                string[] names = { Contact.MedComContactOrganisationName, Contact.MedComContactDepartmentName, Contact.MedComContactUnitName };
                return string.Join(", ", names.Where(n => !string.IsNullOrEmpty(n))) + " (" + Contact.MedComContactEANId + ")";
            }
        }

        /// <summary>
        /// Returns null unless exactly ten characters remain, so a partly typed number finds no
        /// patient.
        /// </summary>
        private PatientObject FindPatient()
        {
            // Hyphens are removed anywhere, but Trim only strips the ends, so "123456-7890"
            // becomes "1234567890" (ten, looked up), while a space in the middle leaves eleven
            // characters and no match.
            string cpr = textCpr.Text.Replace("-", "").Trim();
            return cpr.Length == 10 ? PatientHelper.GetPatientByCPR(cpr) : null;
        }

        private void ShowMessages()
        {
            // The cache is cleared before every read, including the reload after OnSend creates a
            // header.
            DataManagerFactory.medComMessageHeaderDataManager.ClearCache();
            listMessages.Items.Clear();
            // The sort is newest first, and a header with no sent date compares lowest, so dates
            // 10:00, none, 09:00 list as 10:00, 09:00, then the undated one.
            foreach (MedComMessageHeaderObject header in DataManagerFactory.medComMessageHeaderDataManager.GetDataList().ToArray()
                .Cast<MedComMessageHeaderObject>().OrderByDescending(h => h.Items[MedComMessageHeaderObject.ITEM_MEDCOM_ENVELOPE_SENT_DATE] as DateTime?))
            {
                DateTime? sent = header.Items[MedComMessageHeaderObject.ITEM_MEDCOM_ENVELOPE_SENT_DATE] as DateTime?;
                ListViewItem item = new ListViewItem(new string[]
                {
                    sent.HasValue ? sent.Value.ToString("dd-MM-yyyy HH:mm") : "",
                    header.MedComMessageReceiverOrganisationName ?? "",
                    header.MedComMessageReceiverEANId ?? "",
                    header.MedComMessagePersonCPR ?? "",
                    ((header.MedComMessagePersonFirstName ?? "") + " " + (header.MedComMessagePersonLastName ?? "")).Trim(),
                    header.MedComEnvelopeAcknowledgementCode ?? "",
                });
                // The header rides on the row so ShowLetter can find its envelope id.
                item.Tag = header;
                listMessages.Items.Add(item);
            }
            // Reloading drops the selection, so the letter box is emptied to match.
            textLetter.Text = "";
        }

        /// <summary>
        /// Shows the selected message's subject and text, read from its letter's XML.
        /// </summary>
        private void ShowLetter()
        {
            textLetter.Text = "";
            if (listMessages.SelectedItems.Count == 0)
                return;
            MedComMessageHeaderObject header = (MedComMessageHeaderObject)listMessages.SelectedItems[0].Tag;
            // The message is found by the header's envelope id, and only the first match is read.
            PrireRel.Data.DataObject[] messages = DataManagerFactory.medComMessageDataManager.FindWithServerFiltering(new MedComMessageCriteriaObject(header.MedComEnvelopeId));
            if (messages.Length == 0 || ((MedComMessageObject)messages[0]).MedComXMLMessage == null)
                return;
            XmlDocument letter = ((MedComMessageObject)messages[0]).MedComXMLMessageDocument;
            // The first Subject and Text01 elements anywhere in the XML are taken, and a missing
            // one shows as an empty line.
            string subject = letter.GetElementsByTagName("Subject").Cast<XmlNode>().Select(n => n.InnerText).FirstOrDefault();
            string text = letter.GetElementsByTagName("Text01").Cast<XmlNode>().Select(n => n.InnerText).FirstOrDefault();
            textLetter.Text = (subject ?? "") + Environment.NewLine + (text ?? "");
        }

        private void OnSend(object sender, EventArgs e)
        {
            Receiver receiver = comboReceiver.SelectedItem as Receiver;
            MedComContactObject contact = receiver != null ? receiver.Contact : null;
            PatientObject patient = FindPatient();
            // Every check happens before anything is stored, so a refused letter writes nothing.
            string refusal = MedComLetter.Refusal(contact, patient, textBody.Text);
            if (refusal != null)
            {
                MessageBox.Show(refusal, FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            // The sender is the patient's clinic: its name and contractor number.
            PrireRel.CybeTor.Clinic.DL.ClinicObject clinic = patient.PrivateClinicid.HasValue
                ? DataManagerFactory.ClinicDataManager.GetObjectByID(patient.PrivateClinicid.Value.ToString()) as PrireRel.CybeTor.Clinic.DL.ClinicObject
                : null;
            // With no clinic the sender fields stay null; the XML turns them into empty strings,
            // but the header keeps null.
            string senderName = clinic != null ? clinic.Name : null;
            string senderId = clinic != null ? clinic.ContractorId : null;
            // A GUID in "N" form is 32 hex digits without hyphens, and it serves as both envelope
            // id and message id.
            string envelopeId = Guid.NewGuid().ToString("N");
            // One timestamp feeds both the XML and the header, so the two records agree on when
            // the letter was sent.
            DateTime sent = DateTime.Now;
            MedComMessageObject message = new MedComMessageObject();
            message.MedComEnvelopeId = envelopeId;
            message.MedComXMLMessage = MedComLetter.Xml(envelopeId, sent, senderName, senderId, contact, patient, textSubject.Text, textBody.Text);
            // The message is stored before its header; the list is built from headers, and
            // ShowLetter then finds the message by the same envelope id.
            DataManagerFactory.medComMessageDataManager.Create(message);
            DataManagerFactory.medComMessageHeaderDataManager.Create(MedComLetter.Header(envelopeId, sent, senderName, senderId, contact, patient));

            // Only subject and text are cleared; receiver and CPR stay for a further letter to the
            // same place.
            textSubject.Text = "";
            textBody.Text = "";
            ShowMessages();
        }
    }
}
