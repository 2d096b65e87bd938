using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.NemSMS.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.DocumentStore;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Print.MailMerge;
using PrireRel.ObdeRa.Util.Print.MailMerge;

namespace PrireRel.ObdeRa.NemSMS.UI
{
    /// <summary>
    /// Function "M1120", "Brevflet til Digital Post", for the children and parents found in a search
    /// ("children", "parents"). With "Send til digital post", Udfør sends each of them a letter,
    /// its subject and text merged with the person's mail-merge data (a field of the merge file
    /// written [field], e.g. [barn_fornavn], gets the person's value), to the child's parents or
    /// the parent who receive digital post, and keeps it among the person's documents; the list then
    /// shows per person that it was stored and sent, or why not, and those without a letter are
    /// ticked for "Brevflet til printer", the mail merge of the chosen template (keyword mergeFile)
    /// in Word. Without it, Udfør merges them all to the printer.
    /// </summary>
    public class MailMergeDigitalPostUIP : BaseUIP
    {
        private MailMergeDigitalPostControl ctrl;
        private List<MailMergeDigitalPostRow> rows = new List<MailMergeDigitalPostRow>();
        private Keyword templates;

        public MailMergeDigitalPostUIP()
        {
            FunctionID = "M1120";
            FunctionName = "Brevflet til Digital Post";
        }

        public override void startFunction()
        {
            throw new NotSupportedException("This requires children or parents in args");
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MailMergeDigitalPostControl();
            MainControl = ctrl;

            foreach (string key in new[] { "children", "parents" })
            {
                if (args.Contains(key))
                {
                    rows.AddRange(((System.Collections.IEnumerable)args[key]).Cast<IPerson>().Select(p => new MailMergeDigitalPostRow { Person = p }));
                }
            }
            ctrl.listView1.ListViewFormat = new MailMergeDigitalPostViewFormat();
            ShowRows();

            templates = DataManagerFactory.keywordManager.GetKeyword("mergeFile");
            templates.Populate(ctrl.comboBoxTemplate, null, null);

            ctrl.buttonProcessMerge.Click += buttonProcessMerge_Click;
            ctrl.buttonMergeManually.Click += (sender, e) => MergeToPrinter(ctrl.listView1.CheckedItems.Cast<ListViewItem>().Select(i => (MailMergeDigitalPostRow)i.Tag).ToList());
            ctrl.checkBoxFilterErrors.CheckedChanged += (sender, e) => ShowRows();
            ctrl.checkBoxSelectAll.CheckedChanged += (sender, e) =>
            {
                foreach (ListViewItem item in ctrl.listView1.Items)
                    item.Checked = ctrl.checkBoxSelectAll.Checked;
            };
            ctrl.buttonCancel.Click += buttonCancel_Click;
            ctrl.buttonCancel2.Click += buttonCancel_Click;
        }

        /// <summary>
        /// The recipients, or only those without a letter; a failed one is ticked.
        /// </summary>
        private void ShowRows()
        {
            ctrl.listView1.Populate(rows.Where(r => r.Failed || !ctrl.checkBoxFilterErrors.Checked).ToList());
            foreach (ListViewItem item in ctrl.listView1.Items)
                item.Checked = ((MailMergeDigitalPostRow)item.Tag).Failed;
        }

        private void buttonProcessMerge_Click(object sender, EventArgs e)
        {
            if (!ctrl.checkBoxSendToDKAL.Checked)
            {
                MergeToPrinter(rows);
                return;
            }
            if (ctrl.textBoxSubject.Text.Trim().Length == 0)
            {
                MessageBox.Show("Skriv et emne.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            NemSMSHelper helper = new NemSMSHelper();
            MailMergeManager merge = new MailMergeManager();
            MailMergeDataProvider provider = new MailMergeDataProvider();
            foreach (MailMergeDigitalPostRow row in rows)
            {
                Send(row, helper, merge, provider);
            }
            ctrl.buttonProcessMerge.Enabled = ctrl.checkBoxSendToDKAL.Enabled = false;
            ctrl.buttonMergeManually.Enabled = true;
            ShowRows();
        }

        /// <summary>
        /// One letter, merged with the person's data, to the person's digital post recipients, kept
        /// among the person's documents and linked to its sendings.
        /// </summary>
        private void Send(MailMergeDigitalPostRow row, NemSMSHelper helper, MailMergeManager merge, MailMergeDataProvider provider)
        {
            ChildObject child = row.Person as ChildObject;
            ParentObject parent = row.Person as ParentObject;
            List<string> recipients = child != null
                ? ChildUIHelper.ResolveDigitalPostReceivers(child).Select(r => r.Key).ToList()
                : parent.HasDigitalPost ? new List<string> { parent.PersonCpr } : new List<string>();
            row.Failed = true;
            if (recipients.Count == 0)
            {
                row.Sent = "Ingen modtager af digital post";
                return;
            }
            string header, data;
            try
            {
                header = child != null ? merge.GetMergeChildFileHeader() : merge.GetMergeParentFileHeader();
                data = child != null ? merge.GetMergeData(false, provider, child) : merge.GetMergeData(false, provider, parent);
            }
            catch (ArgumentException ex)
            {
                row.Sent = ex.Message;
                return;
            }
            string subject = Merge(ctrl.textBoxSubject.Text, header, data);
            string file = PrireRel.Framework.FileHelper.SaveToTempFile(Encoding.UTF8.GetBytes(Merge(ctrl.textBoxMessageContent.Text, header, data)),
                string.Format("DigitalPost-{0}-{1}.txt", row.Person.PersonCpr, DateTime.Now.ToString("yyyyMMdd_HHmm")));
            PrireRel.Framework.UploadResult stored = DocumentStoreHelper.CreateDocumentStoreDocument(file, subject, row.Person.EntityId, "Digital post", false);
            row.Saved = stored.Success ? "Ja" : stored.Msg;
            List<DKALOutgoingMessageDataObject> sent = helper.CreateDocumentMessage(row.Person.PersonCpr, recipients, subject, file, null, PrireRel.Framework.Statics.TMCUser.UserId);
            if (stored.Success)
            {
                foreach (DKALOutgoingMessageDataObject message in sent)
                {
                    DKALSendingDocumentStoreRelationObject relation = new DKALSendingDocumentStoreRelationObject();
                    relation.SendingId = message.SendingId;
                    relation.DocumentId = stored.Document.DocumentId;
                    DataManagerFactory.DKALSendingDocumentStoreRelationManager.Create(relation);
                }
            }
            row.Sent = "Ja (" + string.Join(", ", recipients) + ")";
            row.Failed = false;
        }

        /// <summary>
        /// The text with each [field] of the merge file's header (fields split by ";") replaced by
        /// the person's value in the data row.
        /// </summary>
        public static string Merge(string text, string header, string data)
        {
            string[] fields = header.Split(new[] { MailMergeManager.SEPERATOR }, StringSplitOptions.None);
            string[] values = data.Split(new[] { MailMergeManager.SEPERATOR }, StringSplitOptions.None);
            for (int i = 0; i < fields.Length && i < values.Length; i++)
            {
                text = text.Replace("[" + fields[i] + "]", values[i]);
            }
            return text;
        }

        /// <summary>
        /// The mail merge of the chosen template in Word, for the children and for the parents
        /// among the rows.
        /// </summary>
        private void MergeToPrinter(IEnumerable<MailMergeDigitalPostRow> chosen)
        {
            KeywordItem item = ctrl.comboBoxTemplate.SelectedItem as KeywordItem;
            if (item == null)
            {
                MessageBox.Show("Vælg en skabelon.", FunctionName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            string template = templates.GetItemValue(item.Text);
            MailMergeManager merge = new MailMergeManager();
            List<ChildObject> children = chosen.Select(r => r.Person).OfType<ChildObject>().ToList();
            List<ParentObject> parents = chosen.Select(r => r.Person).OfType<ParentObject>().ToList();
            if (children.Count > 0)
                merge.merge(children, template, false);
            if (parents.Count > 0)
                merge.merge(parents, template, false);
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, args);
        }
    }
}
