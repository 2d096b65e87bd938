/*
 * Shows a button inside a dynamic questionnaire that opens the schema whose code was set from the
 * designer properties. Initialize copies the caption, width and schema code from
 * SchemaButtonProperties. On click, the schema definition is looked up and a module is chosen. The
 * launch arguments are gathered by raising SchemaDataRequest for the context objects.
 * UIPLaunchRequest is then raised so the hosting view performs the launch.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
    /// <summary>
    /// Summary description for DynamicSchemaButton.
    /// </summary>
    public class DynamicSchemaButton : AnswerControlBase, ICustomAnswerControlEx
    {
        private PrireRel.Controls.Button button1;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;
        private string _launchFuncId;

        /// <summary>
        /// Schema code matched against the sKSKode field when the button is clicked; Initialize
        /// sets it from the designer properties.
        /// </summary>
        private string _schemaSKS;


        public DynamicSchemaButton()
        {

            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.button1 = new PrireRel.Controls.Button();
            this.SuspendLayout();
            // 
            // button1
            // 
            this.button1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
            this.button1.DialogResult = System.Windows.Forms.DialogResult.None;
            this.button1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.button1.Location = new System.Drawing.Point(0, 0);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(104, 20);
            this.button1.TabIndex = 0;
            this.button1.Text = "button1";
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // DynamicSchemaButton
            // 
            this.Controls.Add(this.button1);
            this.Name = "DynamicButton";
            this.Size = new System.Drawing.Size(104, 20);
            this.ResumeLayout(false);

        }
        #endregion

        public string LaunchFuncId
        {
            get { return _launchFuncId; }
            set { _launchFuncId = value; }
        }


        public string SchemaSKS
        {
            get { return _schemaSKS; }
            set { _schemaSKS = value; }
        }


        #region ICustomAnswerControl Members

        /// <summary>
        /// Acts only when the answer's designer properties are SchemaButtonProperties; any other
        /// type leaves caption, width and schema code unchanged. A width of zero or less keeps the
        /// current width.
        /// </summary>
        public override void Initialize(DQAnswer ans)
        {
            PropertyHelpers.SchemaButtonProperties ep = ans.PropertiesDesigner as PropertyHelpers.SchemaButtonProperties;
            if (ep != null)
            {
                if (ep.Width > 0) this.Width = ep.Width;

                this.button1.Text = ep.Caption;

                this.SchemaSKS = ep.SchemaSKS;

            }

        }

        #endregion


        /// <summary>
        /// Asks the container, one key at a time, for the current intervention, patient and result
        /// item, then asks the listener to start the module with no viewport. The result key embeds
        /// the schema code, so a schema with code X requests "resultItem:X". UIPLaunchRequest is
        /// invoked directly here, so callers must already know it has a listener, as button1_Click
        /// checks.
        /// </summary>
        private void LaunchSchemaModule(string moduleId, PrireRel.General.SchemaDefinitionObject sdo)
        {
            FunctionArguments args = new FunctionArguments();
            args["interventionItem"] = OnSchemaDataRequest("interventionItem");
            args["schemaDefinitionObject"] = sdo;
            args["patientObject"] = OnSchemaDataRequest("patientObject");
            args["resultItem"] = OnSchemaDataRequest("resultItem:" + sdo.SKSKode);

            PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.UIPLaunchRequestEventArgs re =
                new PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.UIPLaunchRequestEventArgs(moduleId,null, args);
            this.UIPLaunchRequest(this, re);

        }


        #region Event Handlers

        public event PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.UIPLaunchEventHandler UIPLaunchRequest;

        public event PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.SchemaDataRequestEventHandler SchemaDataRequest;

        #endregion

        #region ICustomAnswerControl Members



        /// <summary>
        /// Enabling the button is the only launch step here; the module itself starts later, on
        /// click.
        /// </summary>
        public void LaunchUIPs()
        {
            this.button1.Enabled = true;
        }

        #endregion

        #region ICustomAnswerControl Members


        public void InvokeSave()
        {

        }

        #endregion

        private void button1_Click(object sender, System.EventArgs e)
        {
            // At design time a click only shows a notice, so no data lookup or launch happens.
            if (IsDesignMode)
            {

                MessageBox.Show("This button is not functional at design time.");
                return;
            }

            // Without a UIPLaunchRequest listener the click does nothing, since there would be
            // nobody to start the module.
            if (UIPLaunchRequest != null)
            {
                DataFilterList filters = new DataFilterList();
                filters.Add(new SingleFieldFilter("sKSKode", _schemaSKS));
                // Loads schema definitions whose sKSKode equals the configured code; when several
                // match only the first is used, and an empty result ends the click with no effect.
                DataList list = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(filters);
                if (list.Count > 0)
                {
                    ArrayList a = list.ToArrayList();
                    PrireRel.General.SchemaDefinitionObject sdo = a[0] as PrireRel.General.SchemaDefinitionObject;
                    if (sdo != null)
                    {
                        // Dynamic schemas always open module M4008; other schemas open their own
                        // ModuleNumber, and a schema with neither causes no launch.
                        if (sdo.IsDynamic)
                        {
                            this.LaunchSchemaModule("M4008", sdo);

                            return;
                        }

                        if (sdo.ModuleNumber != null && sdo.ModuleNumber.Length > 0)
                        {
                            this.LaunchSchemaModule(sdo.ModuleNumber, sdo);

                            return;
                        }

                    }
                }

            }

        }

        /// <summary>
        /// Returns the data the SchemaDataRequest listener supplied for the key, or null when
        /// nobody handles the event.
        /// </summary>
        private object OnSchemaDataRequest(string key)
        {
            if (this.SchemaDataRequest != null)
            {
                PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.SchemaDataRequestEventArgs re =
                    new PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.SchemaDataRequestEventArgs();
                re.key = key;

                this.SchemaDataRequest(this, re);

                return re.data;
            }
            return null;
        }

    }
}
