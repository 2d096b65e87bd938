/*
 * Shows a child's Acadre documents in a ctrlAcadre list, optionally together with those of the
 * related persons, and opens a selected document's file. startFunction(args) reads the identity
 * arguments, hooks the control's events, creates an Acadre connection, loads its lookup data if
 * not already loaded, and then fills the list. The checkbox event refreshes the list. Opening a
 * document downloads each selected document, writes it to a temp file and hands it to the
 * platform's document opener.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;

using System.Reflection;
using log4net;

using PrireRel.ObdeRa.Acadre.PWS.V6;

using PrireRel.ObdeRa.Framework;

using PrireRel.General;
using PrireRel.ObdeRa.Data;

using PrireRel.Data;
using PrireRel.Framework;

using PrireRel.Controls;

namespace PrireRel.ObdeRa.DocumentStore.UI.Acadre
{
    public class AcadreUIP : BaseUIP
    {
        private ctrlAcadre ctrl;
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        ServerLogManager slm = DataManagerFactory.serverLogDataManager;

        private int entityId;
        private string childCpr;
        /// <summary>
        /// CPR numbers whose documents are added while the checkbox is ticked.
        /// </summary>
        private IList<string> relationsCpr;
        /// <summary>
        /// Starts false, so the first listing holds only the child's documents.
        /// </summary>
        private bool showParentsDocs = false;
        private Acadre acadre;

        public AcadreUIP()
		{
            FunctionID = "M102";
            FunctionName = "Acadre";
        }

        /// <summary>
        /// Arguments are required; this overload always throws.
        /// </summary>
        public override void startFunction()
        {
            throw new Exception("Patient Object Missing from arguments");
        }

        /// <summary>
        /// Needs ctrl to exist already. Creating Acadre reads the AcadreSettings keyword and can
        /// throw; Initialize(false) contacts the configuration service only while the static lookup
        /// data is not yet loaded.
        /// </summary>
        private void Init()
        {
            ctrl.OpenDocumentStore += new System.EventHandler(this.ctrl_OpenAcadreDocument);
            ctrl.CreateDocumentStore += new System.EventHandler(this.ctrl_CreateDocumentStore);
            ctrl.OpenDocumentStoreClick += new System.EventHandler(this.ctrl_OpenAcadreDocumentClick);
            ctrl.ShowDeletedFiles += new System.EventHandler(this.ctrl_ShowDeletedFiles);

            acadre = new Acadre();
            acadre.Initialize(false);
        }

        /// <summary>
        /// Requires entityId as an int, childCpr as a string and relationsCpr as an
        /// IList&lt;string&gt;. A missing key throws, and a value of the wrong type fails the cast.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new ctrlAcadre();
            this.MainControl = ctrl;

            if (args.Contains("entityId"))
            {
                entityId = (int)args["entityId"];
            }
            else
            {
                throw new Exception("entityId is missing from arguments");
            }
            if (args.Contains("childCpr"))
            {
                childCpr = (string)args["childCpr"];
            }
            else
            {
                throw new Exception("childCpr is missing from arguments");
            }
            if (args.Contains("relationsCpr"))
            {
                relationsCpr = (IList<string>)args["relationsCpr"];
            }
            else
            {
                throw new Exception("relationsCpr is missing from arguments");
            }

            Init();
            ctrl.cleverListView1.ListViewFormat = new AcadreViewFormat();
            ShowDocumentsFromAcadre();
        }

        /// <summary>
        /// Queries the service again on every call: the child's documents come first, then each
        /// relation's documents are appended in relation order. Populate takes the ArrayList copy.
        /// </summary>
        private void ShowDocumentsFromAcadre()
        {
            var list = new System.Collections.ArrayList();
            var docList = acadre.GetDocumentMetadataForCpr(childCpr);

            if (showParentsDocs)
            {
                foreach (var cpr in relationsCpr)
                {
                    var parentDocs = acadre.GetDocumentMetadataForCpr(cpr);
                    foreach (var doc in parentDocs)
                    {
                        docList.Add(doc);
                    }
                }
            }

            foreach (var doc in docList)
            {
                list.Add(doc);
            }
            ctrl.cleverListView1.Populate(list);
        }

        private void ctrl_CreateDocumentStore(object sender, EventArgs e)
        {
            MessageBox.Show("Det er ikke muligt at oprette dokumenter i Acadre fra ObdeRa.", "Systemet kan ikke udføre handlingen", MessageBoxButtons.OK);
        }

        private void ctrl_OpenAcadreDocument(object sender, EventArgs e)
        {
            ctrl_OpenAcadreDocumentClick(sender, e);
        }

        /// <summary>
        /// Does nothing without a selection. Handles each selected object that is a service
        /// document and skips the others; a failure on one document shows a message and the loop
        /// moves on to the next.
        /// </summary>
        private void ctrl_OpenAcadreDocumentClick(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedItems.Count < 1)
            {
                return;
            }

            foreach (var item in ctrl.cleverListView1.SelectedObjects)
            {
                var doc = item as DocumentResponseType1;
                if (doc != null)
                {
                    try
                    {
                        var file = acadre.GetDocumentFile(doc);
                        string path = PrireRel.Framework.FileHelper.SaveToTempFile(file.Filedata, file.Filename);
                        // Mono's shell execute starts no program for a document; xdg-open opens it there
                        // with the program for its type, as the shell does on Windows.
                        Process.Start(Environment.OSVersion.Platform == PlatformID.Unix ? new ProcessStartInfo("xdg-open", "\"" + path + "\"") : new ProcessStartInfo(path));
                        // Pauses half a second after each start, so several selected documents
                        // open about 500 ms apart.
                        System.Threading.Thread.Sleep(500);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Der skete en fejl ved åbning af dokument fra Acadre. Systemfejl: " + ex.Message);
                    }
                }
            }
        }

        private void ctrl_ShowDeletedFiles(object sender, EventArgs e)
        {
            // The checkbox state decides whether the relations' documents are included, and the
            // list is rebuilt either way.
            showParentsDocs = ctrl.checkBoxShowDeletedFiles.Checked;
            ShowDocumentsFromAcadre();
        }

    }
}
