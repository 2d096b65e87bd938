/*
 * Works either as a read-only view of an existing message or as a composer for a patient. In
 * composer mode startFunction fills four recipient lists with the patient and relations and picks
 * the kind; ShowKind, run again on each change of kind, enables the matching controls and
 * preselects the recipients stored on the patient. OnSend collects distinct CPRs, or the chosen
 * clinic's VAT id for a company, checks the input, and hands the SMS or each document to
 * NemSMSHelper; typed digital post text becomes a file of its own kept among the patient's
 * documents, and each attached store document is linked to its sendings.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.NemSMS.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.NemSMS.BM;
using PrireRel.CybeTor.NemSMS.UI.Messages;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.NemSMS.UI
{
    /// <summary>
    /// M1110, "Digital besked": writes a service message (NemSMS) or digital post to the patient and
    /// the relations chosen as recipients, and sends it through DKAL (NemSMSHelper). Launched with
    /// the patient ("patientObject"); documents of the document store to send go along as
    /// "DocumentStoreFiles" (temp file → document), "messageType" picks the kind (0 SMS, 1 digital
    /// post, 2 digital post to a company), "replyToMessage" answers an incoming digital post, and a
    /// message of the patient's message list ("MessageObject") is shown without sending.
    /// </summary>
    public class SendNemSMSMessageUIP : ToolContextUIPBase
    {
        private SendNemSMSMessageControl ctrl;
        private PatientObject patient;
        /// <summary>
        /// Maps each temp file path, which is also the attachment's list text, to its stored
        /// document; OnSend links a sending to a document only when the attachment's text is a key
        /// here, so other files are sent but not linked.
        /// </summary>
        private Dictionary<string, DocumentStoreObject> documents;

        public SendNemSMSMessageUIP()
        {
            FunctionID = "M1110";
            FunctionName = "Digital besked";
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
            throw new NotSupportedException("Digital besked cannot be invoked without a patient or a message");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            ctrl = new SendNemSMSMessageControl();
            MainControl = ctrl;
            setWrappingContext(enumUIPContext.Tool);
            MenuItemApply.Enabled = false;
            MenuItemCancel.Click += (sender, e) => Close();
            MenuItemEscapeKey = MenuItemCancel;

            // A message to show takes precedence over everything else; OK then only closes and
            // OnSend is never attached, so this mode cannot send.
            MessageObject message = args.Contains("MessageObject") ? args["MessageObject"] as MessageObject : null;
            if (message != null)
            {
                ShowMessage(message);
                MenuItemOK.Click += (sender, e) => Close();
                return;
            }

            patient = (PatientObject)args["patientObject"];
            documents = args.Contains("DocumentStoreFiles") ? args["DocumentStoreFiles"] as Dictionary<string, DocumentStoreObject> : null;

            // The patient and the relations are the recipients to choose from, by CPR number.
            List<string> choices = new List<string> { "", Recipient(patient.Cpr, patient.FullName) };
            foreach (FamilyMemberObject relation in DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(patient.PatientId))
            {
                choices.Add(Recipient(relation.GetFamilyMemberCpr(), relation.FullName));
            }
            // DropDownList keeps every selection in the "CPR  name" shape that OnSend and ShowKind
            // parse.
            foreach (ComboBox combo in Recipients())
            {
                combo.DropDownStyle = ComboBoxStyle.DropDownList;
                combo.Items.AddRange(choices.ToArray());
            }

            // The handlers are attached before the default kind is checked; the explicit ShowKind
            // call afterwards covers a radio button that was already checked, which raises no
            // CheckedChanged.
            ctrl.radioButtonSMS.CheckedChanged += (sender, e) => ShowKind();
            ctrl.radioButtonEmail.CheckedChanged += (sender, e) => ShowKind();
            ctrl.radioButtonEmailToCompany.CheckedChanged += (sender, e) => ShowKind();
            // Without "messageType", documents or a "replyToMessage" key mean digital post (1),
            // otherwise SMS (0). Any value other than 1 or 2 selects SMS, and the argument must be
            // a boxed int for the cast.
            int messageType = args.Contains("messageType") ? (int)args["messageType"] : (documents != null || args.Contains("replyToMessage") ? 1 : 0);
            (messageType == 2 ? ctrl.radioButtonEmailToCompany : messageType == 1 ? ctrl.radioButtonEmail : ctrl.radioButtonSMS).Checked = true;
            ShowKind();

            if (documents != null)
            {
                foreach (string file in documents.Keys)
                {
                    ctrl.listBoxAttachment.Items.Add(file);
                }
            }
            ctrl.buttonAddAttachment.Click += OnAddAttachment;
            // Removes the highlighted attachment from the list only; the documents dictionary
            // keeps its entry.
            ctrl.buttonRenoveAttachment.Click += (sender, e) => ctrl.listBoxAttachment.Items.Remove(ctrl.listBoxAttachment.SelectedItem);
            MenuItemOK.Click += OnSend;
        }

        /// <summary>
        /// The CPR comes first and the parts are separated by spaces, so Split(' ')[0] and
        /// StartsWith recover the CPR.
        /// </summary>
        private static string Recipient(string cpr, string name)
        {
            return cpr + "  " + name;
        }

        private IEnumerable<ComboBox> Recipients()
        {
            // Fixed order, main list then the three extra lists; ShowKind gives the i-th preset
            // CPR to the i-th list.
            return new ComboBox[] { ctrl.comboBoxRecipient, ctrl.comboBoxExtraRecipient, ctrl.comboBox2ndExtraRecipient, ctrl.comboBox3rdExtraRecipient };
        }

        /// <summary>
        /// An SMS has text only and goes to the patient's NemSMS recipient; digital post has a
        /// subject and attachments and goes to the digital post recipients (M1100); to a company it
        /// goes to the clinic chosen.
        /// </summary>
        private void ShowKind()
        {
            bool sms = ctrl.radioButtonSMS.Checked;
            bool company = ctrl.radioButtonEmailToCompany.Checked;
            ctrl.textBoxSubject.Enabled = !sms;
            ctrl.listBoxAttachment.Enabled = ctrl.buttonAddAttachment.Enabled = ctrl.buttonRenoveAttachment.Enabled = !sms;
            ctrl.controlClinicSelector.Visible = company;
            foreach (ComboBox combo in Recipients())
            {
                // In company mode the lists are disabled but keep their selections; OnSend
                // replaces the CPRs with the clinic's VAT id.
                combo.Enabled = !company;
            }
            ctrl.labelPreviewMessageType.Text = sms ? "SMS" : company ? "Digital Post (firma)" : "Digital Post (privat)";
            if (patient != null)
            {
                List<string> preset = sms ? NemSMSPatientUtils.GetNemSMSRecipientCprs(patient) : NemSMSPatientUtils.GetDigitalPostRecipientCprs(patient);
                ComboBox[] combos = Recipients().ToArray();
                for (int i = 0; i < combos.Length; i++)
                {
                    // Each list gets the matching preset CPR by prefix, or the empty entry when
                    // there is none or it is not among the choices. Example: SMS with one NemSMS
                    // recipient sets list 0 to it and clears lists 1 to 3. Every switch of kind
                    // redoes this, replacing choices the user made.
                    combos[i].SelectedIndex = i < preset.Count ? Math.Max(0, combos[i].Items.Cast<string>().ToList().FindIndex(c => c.StartsWith(preset[i]))) : 0;
                }
            }
        }

        private void OnAddAttachment(object sender, EventArgs e)
        {
            using (OpenFileDialog dialog = new OpenFileDialog())
            {
                if (dialog.ShowDialog() == DialogResult.OK)
                {
                    // FileName is the full path, which becomes the list text and the file later
                    // handed to CreateDocumentMessage.
                    ctrl.listBoxAttachment.Items.Add(dialog.FileName);
                }
            }
        }

        /// <summary>
        /// Sends to every recipient chosen, once each; without a recipient, or without the text or
        /// subject the kind needs, nothing is sent and the user is told.
        /// </summary>
        private void OnSend(object sender, EventArgs e)
        {
            NemSMSHelper helper = new NemSMSHelper();
            int userId = LoggedUserProfile.UserId;
            string text = ctrl.richTextBoxContent.Text;
            // Takes the text before the first space of each selected entry, drops the empty entry
            // and removes duplicates, so a person chosen in two lists gets one message.
            List<string> cprs = Recipients().Select(c => (c.SelectedItem as string ?? "").Split(' ')[0]).Where(c => c.Length > 0).Distinct().ToList();
            if (ctrl.radioButtonEmailToCompany.Checked)
            {
                // For a company the only recipient is the selected clinic's VAT id; no clinic or
                // an empty VAT id leaves the list empty and the user is asked for a recipient.
                cprs = ctrl.controlClinicSelector.ClinicSelected && !string.IsNullOrEmpty(ctrl.controlClinicSelector.Clinic.VatId)
                    ? new List<string> { ctrl.controlClinicSelector.Clinic.VatId } : new List<string>();
            }
            if (cprs.Count == 0)
            {
                MessageBox.Show("Vælg en modtager.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            if (ctrl.radioButtonSMS.Checked)
            {
                if (text.Trim().Length == 0)
                {
                    MessageBox.Show("Skriv beskedens tekst.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
                // An SMS ignores the subject and the attachments, and the screen closes right
                // after handing it over.
                helper.CreateSmsMessage(patient.Cpr, cprs, text, userId);
                Close();
                return;
            }
            string subject = ctrl.textBoxSubject.Text;
            if (subject.Trim().Length == 0)
            {
                MessageBox.Show("Skriv et emne.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            List<string> files = ctrl.listBoxAttachment.Items.Cast<string>().ToList();
            // The text is sent when it is non-blank or when there are no attachments. Example:
            // blank text with two files sends just the two files; blank text with no files still
            // sends a text document.
            if (text.Trim().Length > 0 || files.Count == 0)
            {
                // The text goes as a document of its own, kept among the patient's documents.
                string textFile = helper.SaveToTempFile(text, string.Format("DigitalPost-{0}.txt", DateTime.Now.ToString("yyyyMMdd_HHmm")));
                List<DKALOutgoingMessageDataObject> sent = helper.CreateDocumentMessage(patient.Cpr, cprs, subject, textFile, false, userId);
                string error = helper.AddToDocumentStoreAndAssociateWithSentMessages(patient.PatientId, textFile, subject, "Digital post", sent);
                // A store error is shown but does not stop the attachments below from being sent.
                if (error != null)
                {
                    MessageBox.Show(error);
                }
            }
            foreach (string file in files)
            {
                // Each attachment is a separate call with the same subject and recipients.
                List<DKALOutgoingMessageDataObject> sent = helper.CreateDocumentMessage(patient.Cpr, cprs, subject, file, false, userId);
                DocumentStoreObject document;
                if (documents != null && documents.TryGetValue(file, out document))
                {
                    // One relation record per sending created, tying that sending to the store
                    // document the file came from.
                    foreach (DKALOutgoingMessageDataObject message in sent)
                    {
                        DKALSendingDocumentStoreRelationObject relation = new DKALSendingDocumentStoreRelationObject();
                        relation.SendingId = message.SendingId;
                        relation.DocumentId = document.DocumentId;
                        DataManagerFactory.DKALSendingDocumentStoreRelationDataManager.Create(relation);
                    }
                }
            }
            Close();
        }

        /// <summary>
        /// A message of the list, shown as it was sent.
        /// </summary>
        private void ShowMessage(MessageObject message)
        {
            // The only recipient entry is the message's identification, selected so the list shows
            // it.
            ctrl.comboBoxRecipient.Items.Add(message.Identification);
            ctrl.comboBoxRecipient.SelectedIndex = 0;
            ctrl.textBoxSubject.Text = message.Subject;
            ctrl.richTextBoxContent.Text = message.Text;
            ctrl.labelPreviewMessageType.Text = message.Type;
            (message.Type == "NemSMS" ? ctrl.radioButtonSMS : ctrl.radioButtonEmail).Checked = true;
            // Any type other than "NemSMS" shows as private digital post. Disabling the top-level
            // children of ctrl also disables what they contain, so nothing can be edited.
            foreach (Control control in ctrl.Controls)
            {
                control.Enabled = false;
            }
        }
    }
}
