using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Net;
using System.Windows.Forms;

using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc
{
    /// <summary>
    /// Function "M101", the eDoc tab of a child's and a parent's record: the documents that the
    /// eDoc archive (keyword GlobalSettings eDocServiceURL) holds in the case files of the person's
    /// CPR number, with those of the relations when "Vis dokumenter for forældre" is ticked.
    /// Arguments as the archive tab's (M102): entityId, childCpr and relationsCpr.
    /// </summary>
    public class EdocUIP : BaseUIP
    {
        private ctrlEdoc ctrl;
        private string childCpr;
        private IList<string> relationsCpr;
        private bool showParentsDocs = false;
        private EDocClient client;

        public EdocUIP()
        {
            FunctionID = "M101";
            FunctionName = "eDoc";
        }

        public override void startFunction()
        {
            throw new Exception("Patient Object Missing from arguments");
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new ctrlEdoc();
            this.MainControl = ctrl;

            if (!args.Contains("entityId"))
                throw new Exception("entityId is missing from arguments");
            if (!args.Contains("childCpr"))
                throw new Exception("childCpr is missing from arguments");
            if (!args.Contains("relationsCpr"))
                throw new Exception("relationsCpr is missing from arguments");
            childCpr = (string)args["childCpr"];
            relationsCpr = (IList<string>)args["relationsCpr"];

            ctrl.OpenDocumentStore += ctrl_OpenDocument;
            ctrl.OpenDocumentStoreClick += ctrl_OpenDocument;
            ctrl.ShowDeletedFiles += ctrl_ShowParentsDocs;
            // The user is named to the service by the login name, as the code names no other.
            client = new EDocClient(DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("eDocServiceURL"), PrireRel.Framework.Statics.TMCUser.UserName);
            ctrl.cleverListView1.ListViewFormat = new EdocViewFormat();
            ShowDocuments();
        }

        /// <summary>
        /// The person's documents first, then each relation's when the parents option is on.
        /// </summary>
        private void ShowDocuments()
        {
            ArrayList list = new ArrayList();
            list.AddRange(new List<Document>(client.GetDocumentListForCpr(childCpr)));
            if (showParentsDocs)
            {
                foreach (string cpr in relationsCpr)
                {
                    list.AddRange(new List<Document>(client.GetDocumentListForCpr(cpr)));
                }
            }
            ctrl.cleverListView1.Populate(list);
        }

        /// <summary>
        /// Fetches each selected document from its binary link, writes it to a temp file and opens
        /// it with the machine's program for it (xdg-open under Mono, whose shell execute starts
        /// none for a document).
        /// </summary>
        private void ctrl_OpenDocument(object sender, EventArgs e)
        {
            foreach (object item in ctrl.cleverListView1.SelectedObjects)
            {
                Document doc = item as Document;
                if (doc == null || doc.Links == null)
                    continue;
                try
                {
                    byte[] data;
                    using (WebClient web = new WebClient())
                    {
                        web.Credentials = CredentialCache.DefaultCredentials;
                        data = web.DownloadData(doc.Links.ShowDocumentBinary);
                    }
                    string name = string.IsNullOrEmpty(doc.ArchiveFormatFileExtension) ? doc.TitleText : doc.TitleText + "." + doc.ArchiveFormatFileExtension;
                    string path = PrireRel.Framework.FileHelper.SaveToTempFile(data, name);
                    Process.Start(Environment.OSVersion.Platform == PlatformID.Unix ? new ProcessStartInfo("xdg-open", "\"" + path + "\"") : new ProcessStartInfo(path));
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Der skete en fejl ved åbning af dokument fra eDoc. Systemfejl: " + ex.Message);
                }
            }
        }

        private void ctrl_ShowParentsDocs(object sender, EventArgs e)
        {
            showParentsDocs = ctrl.checkBoxShowDeletedFiles.Checked;
            ShowDocuments();
        }
    }
}
