using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.NemSMS.DL;
using PrireRel.NemSMS.DL.Entities;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.NemSMS.UI
{
    /// <summary>
    /// Function "M1110", "Digital besked": a service message (NemSMS) or a digital post letter
    /// about a child ("ChildObject", with "defaultreceipient1".."3", the CPR numbers its record
    /// names) or a parent ("ParentObject"), to up to three of the person and, for a child, its
    /// parents who receive NemSMS or digital post. "messageSubject" and "messageBody" fill the
    /// letter (a continuation note); "DocumentStoreFiles" (temp file to document) go as letters of
    /// their own, each sending linked to its document; "replyToMessage" answers an incoming
    /// digital post in its thread. Each sending is filed under the person's CPR number, where the
    /// messages tab (F4600) lists it.
    /// </summary>
    public class SendMessageUIP : BaseUIP
    {
        private SendMessageControl ctrl;
        private IPerson person;
        private Dictionary<string, DocumentStoreObject> documents;
        private string threadId;

        public SendMessageUIP()
        {
            FunctionID = "M1110";
            FunctionName = "Digital besked";
        }

        public override void startFunction()
        {
            throw new NotSupportedException("This requires a ChildObject or ParentObject in args");
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new SendMessageControl();
            MainControl = ctrl;

            List<string> choices = new List<string> { "" };
            ChildObject child = args.Contains("ChildObject") ? args["ChildObject"] as ChildObject : null;
            if (child != null)
            {
                person = child;
                foreach (NemSMSComboWrapper recipient in ChildUIHelper.ResolveNemSMSOrDigitalPostReceivers(child))
                {
                    choices.Add(Choice(recipient.Key, recipient.Display));
                }
            }
            else
            {
                ParentObject parent = (ParentObject)args["ParentObject"];
                person = parent;
                if (parent.HasNemSMS || parent.HasDigitalPost)
                {
                    choices.Add(Choice(parent.PersonCpr, parent.PersonFullName));
                }
            }
            string[] defaults = { Argument(args, "defaultreceipient1"), Argument(args, "defaultreceipient2"), Argument(args, "defaultreceipient3") };
            ComboBox[] combos = Recipients();
            for (int i = 0; i < combos.Length; i++)
            {
                combos[i].Items.AddRange(choices.ToArray());
                int index = defaults[i] == null ? -1 : choices.FindIndex(c => c.StartsWith(defaults[i] + " "));
                // Without defaults the first recipient is the first one who can receive.
                combos[i].SelectedIndex = index >= 0 ? index : (i == 0 && defaults.All(d => d == null) && choices.Count > 1 ? 1 : 0);
            }

            ctrl.textBoxSubject.Text = Argument(args, "messageSubject") ?? "";
            ctrl.textBoxText.Text = Argument(args, "messageBody") ?? "";
            documents = args.Contains("DocumentStoreFiles") ? (Dictionary<string, DocumentStoreObject>)args["DocumentStoreFiles"] : null;
            if (documents != null)
            {
                ctrl.listBoxAttachments.Items.AddRange(documents.Keys.ToArray());
            }
            DKALIncomingMessageDataObject reply = args.Contains("replyToMessage") ? args["replyToMessage"] as DKALIncomingMessageDataObject : null;
            if (reply != null)
            {
                MeddelelseType incoming = NemSMSSerializer.Deserialize<MeddelelseType>(reply.Message, Encoding.UTF8);
                ctrl.textBoxSubject.Text = "Sv: " + incoming.MeddelelseTitelTekst;
                threadId = reply.MessageThreadId;
            }

            ctrl.radioButtonSMS.CheckedChanged += (sender, e) => ShowKind();
            (documents != null || reply != null || ctrl.textBoxSubject.Text.Length > 0 ? ctrl.radioButtonDigitalPost : ctrl.radioButtonSMS).Checked = true;
            ShowKind();

            ctrl.buttonAddAttachment.Click += buttonAddAttachment_Click;
            ctrl.buttonRemoveAttachment.Click += (sender, e) => ctrl.listBoxAttachments.Items.Remove(ctrl.listBoxAttachments.SelectedItem);
            ctrl.buttonSend.Click += buttonSend_Click;
            ctrl.buttonCancel.Click += (sender, e) => Complete(enumFunctionCompletionStatus.Canceled);
        }

        private static string Argument(FunctionArguments args, string key)
        {
            return args.Contains(key) && args[key] != null ? args[key].ToString() : null;
        }

        private static string Choice(string cpr, string name)
        {
            return cpr + "  " + name;
        }

        private ComboBox[] Recipients()
        {
            return new ComboBox[] { ctrl.comboBoxRecipient1, ctrl.comboBoxRecipient2, ctrl.comboBoxRecipient3 };
        }

        /// <summary>
        /// A service message has a text only; a digital post letter has a subject and files too.
        /// </summary>
        private void ShowKind()
        {
            bool digitalPost = ctrl.radioButtonDigitalPost.Checked;
            ctrl.textBoxSubject.Enabled = digitalPost;
            ctrl.listBoxAttachments.Enabled = ctrl.buttonAddAttachment.Enabled = ctrl.buttonRemoveAttachment.Enabled = digitalPost;
        }

        private void buttonAddAttachment_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dialog = new OpenFileDialog())
            {
                if (dialog.ShowDialog() == DialogResult.OK)
                {
                    ctrl.listBoxAttachments.Items.Add(dialog.FileName);
                }
            }
        }

        /// <summary>
        /// Sends once to each recipient chosen. A letter's text goes as a text document of its own,
        /// each attached file as a letter with the same subject. Without a recipient, or without
        /// the text or subject the kind needs, nothing is sent and the user is told.
        /// </summary>
        private void buttonSend_Click(object sender, EventArgs e)
        {
            List<string> cprs = Recipients().Select(c => ((c.SelectedItem as string) ?? "").Split(' ')[0]).Where(c => c.Length > 0).Distinct().ToList();
            string text = ctrl.textBoxText.Text;
            string subject = ctrl.textBoxSubject.Text;
            List<string> files = ctrl.listBoxAttachments.Items.Cast<string>().ToList();
            string refusal = cprs.Count == 0 ? "Vælg en modtager."
                : ctrl.radioButtonSMS.Checked && text.Trim().Length == 0 ? "Skriv beskedens tekst."
                : ctrl.radioButtonDigitalPost.Checked && subject.Trim().Length == 0 ? "Skriv et emne."
                : null;
            if (refusal != null)
            {
                MessageBox.Show(refusal, FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            NemSMSHelper helper = new NemSMSHelper();
            int userId = PrireRel.Framework.Statics.TMCUser.UserId;
            if (ctrl.radioButtonSMS.Checked)
            {
                helper.CreateSmsMessage(person.PersonCpr, cprs, text, userId);
            }
            else
            {
                if (text.Trim().Length > 0 || files.Count == 0)
                {
                    string textFile = PrireRel.Framework.FileHelper.SaveToTempFile(Encoding.UTF8.GetBytes(text), string.Format("DigitalPost-{0}.txt", DateTime.Now.ToString("yyyyMMdd_HHmm")));
                    helper.CreateDocumentMessage(person.PersonCpr, cprs, subject, textFile, threadId, userId);
                }
                foreach (string file in files)
                {
                    List<DKALOutgoingMessageDataObject> sent = helper.CreateDocumentMessage(person.PersonCpr, cprs, subject, file, threadId, userId);
                    DocumentStoreObject document;
                    if (documents != null && documents.TryGetValue(file, out document))
                    {
                        foreach (DKALOutgoingMessageDataObject message in sent)
                        {
                            DKALSendingDocumentStoreRelationObject relation = new DKALSendingDocumentStoreRelationObject();
                            relation.SendingId = message.SendingId;
                            relation.DocumentId = document.DocumentId;
                            DataManagerFactory.DKALSendingDocumentStoreRelationManager.Create(relation);
                        }
                    }
                }
            }
            Complete(enumFunctionCompletionStatus.Successful);
        }

        private void Complete(enumFunctionCompletionStatus status)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = status;
            OnFunctionCompletion(this, args);
        }
    }
}
