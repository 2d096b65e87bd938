/*
 * Lets the user view and edit general settings: a default local area and district, a configuration
 * folder, the number of log lines to dump and a docking flag, and shows the server URL read-only.
 * The constructor reads the shared GeneralConfig from ConfigFactory and fills the controls,
 * choosing the combo box contents from the stored district id. Changing the local area refills the
 * district list through the event handler. populateMemory copies the control values back into the
 * same GeneralConfig object, reading index 0 in either combo box as no selection.
 */
#region

using System;
using System.ComponentModel;
using System.Windows.Forms;
using log4net;
using PrireRel.Configuration;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.District.DL;

#endregion

namespace PrireRel.ObdeRa.Config.UI
{
    public class ctrlGeneralConfig : UserControl, IConfigControl
    {
        /// <summary>
        /// Logger named after this class, found through reflection on the declaring type.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        private PrireRel.ObdeRa.Controls.Label labelBasicDataTimeout;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxConfigFolder;
        private PrireRel.ObdeRa.Controls.ComboBox comboBoxDefaultLocalArea;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxFloatingViewPorts;
        private PrireRel.ObdeRa.Controls.Label labelServerURL;
        private PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.TextBox textBoxLogLinesToDump;
        private PrireRel.ObdeRa.Controls.ComboBox comboBoxDefaultDistrict;
        private PrireRel.ObdeRa.Controls.Label label3;
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private IContainer components = null;

        /// <summary>
        /// InitializeComponent must run first, since every later step writes to controls it
        /// creates.
        /// </summary>
        public ctrlGeneralConfig()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
            GeneralConfig config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            // DefaultChairId is nullable. A stored district id leads to filtered lists with that
            // district selected; without one, both lists show all active entries.
            if (config.DefaultChairId != null)
            {
                log.DebugFormat("Config contains district id:{0}", config.DefaultChairId.Value);
                // The id is looked up as a string. A null result means the stored district no
                // longer exists, which the else branch handles.
                var district = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(config.DefaultChairId.Value.ToString());
                if (district != null)
                {
                    // Districts are limited to active ones of the stored district's clinic, so the
                    // list matches the local area selected below.
                    DataFilterList dl = new DataFilterList();
                    dl.Add(new SingleFieldFilter("isActive", true));
                    dl.Add(new SingleFieldFilter("clinicId", district.ClinicId.ToString()));
                    DataManagerFactory.districtDataManager.GetDataList(dl).PopulateEnsurePresence(comboBoxDefaultDistrict, district.ChairId, "Name", "");

                    DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)).
                        PopulateEnsurePresence(comboBoxDefaultLocalArea, district.ClinicId, "Name", "");
                    // The local area combo box is keyed by clinic id, so district.ClinicId selects
                    // the area that owns the stored district.
                    this.comboBoxDefaultLocalArea.SelectedValue = district.ClinicId.ToString();
                    this.comboBoxDefaultDistrict.SelectedValue = config.DefaultChairId.Value.ToString();
                }
                else
                {
                    // Fallback: both lists are bound to all active entries and set to index 0,
                    // which populateMemory would store as null.
                    log.WarnFormat("config district with id:{0} not present in system anymore, unable so show in combobox", config.DefaultChairId.Value);
                    comboBoxDefaultLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "");
                    comboBoxDefaultLocalArea.SelectedIndex = 0;
                    comboBoxDefaultDistrict.Bind(DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "");
                    comboBoxDefaultDistrict.SelectedIndex = 0;
                }
            }
            else
            {
                // Same fallback as the missing-district case: with no default, both lists start at
                // index 0.
                log.Debug("No district in config.");
                comboBoxDefaultLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "");
                comboBoxDefaultLocalArea.SelectedIndex = 0;
                comboBoxDefaultDistrict.Bind(DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "");
                comboBoxDefaultDistrict.SelectedIndex = 0;
            }

            textBoxConfigFolder.Text = config.ConfigFolder;
            textBoxLogLinesToDump.Text = config.DumpLogSize.ToString();

            if (config.floatingViewPorts)
            {
                checkBoxFloatingViewPorts.Checked = true;
            }
            else
            {
                checkBoxFloatingViewPorts.Checked = false;
            }

            //Server config
            ServerConfig sconfig = (ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID);

            // Shown for information only. populateMemory writes no server setting back.
            labelServerURL.Text = "Aktuel server URL: " + TMCServerConfig.ServerURL;
            // Subscribed only after the initial selections are made, so setting SelectedValue
            // above does not fire the handler and replace the filtered district list.
            comboBoxDefaultLocalArea.SelectedIndexChanged += new EventHandler(ComboBoxDefaultLocalArea_SelectedIndexChanged);

        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The designer container is disposed only when disposing is true, before the base
            // class cleans up.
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
            this.components = new System.ComponentModel.Container();
            this.labelBasicDataTimeout = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxConfigFolder = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxDefaultLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.checkBoxFloatingViewPorts = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxLogLinesToDump = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxDefaultDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelServerURL = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.SuspendLayout();
            // 
            // labelBasicDataTimeout
            // 
            this.labelBasicDataTimeout.BackColor = System.Drawing.Color.Transparent;
            this.labelBasicDataTimeout.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBasicDataTimeout.Location = new System.Drawing.Point(8, 11);
            this.labelBasicDataTimeout.Name = "labelBasicDataTimeout";
            this.labelBasicDataTimeout.Size = new System.Drawing.Size(128, 23);
            this.labelBasicDataTimeout.TabIndex = 0;
            this.labelBasicDataTimeout.Text = "Standard lokal område";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.Location = new System.Drawing.Point(8, 61);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(120, 23);
            this.label1.TabIndex = 2;
            this.label1.Text = "Konfigurations mappe";
            this.label1.Visible = false;
            // 
            // textBoxConfigFolder
            // 
            this.textBoxConfigFolder.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxConfigFolder.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxConfigFolder.Location = new System.Drawing.Point(128, 59);
            this.textBoxConfigFolder.Name = "textBoxConfigFolder";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxConfigFolder, true);
            this.textBoxConfigFolder.Size = new System.Drawing.Size(384, 19);
            this.textBoxConfigFolder.TabIndex = 3;
            this.textBoxConfigFolder.Visible = false;
            // 
            // comboBoxDefaultLocalArea
            // 
            this.comboBoxDefaultLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDefaultLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDefaultLocalArea.Location = new System.Drawing.Point(128, 8);
            this.comboBoxDefaultLocalArea.MaxDropDownItems = 25;
            this.comboBoxDefaultLocalArea.Name = "comboBoxDefaultLocalArea";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDefaultLocalArea, true);
            this.comboBoxDefaultLocalArea.Size = new System.Drawing.Size(384, 19);
            this.comboBoxDefaultLocalArea.TabIndex = 4;
            // 
            // checkBoxFloatingViewPorts
            // 
            this.checkBoxFloatingViewPorts.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFloatingViewPorts.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxFloatingViewPorts.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFloatingViewPorts.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFloatingViewPorts.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFloatingViewPorts.Location = new System.Drawing.Point(67, 95);
            this.checkBoxFloatingViewPorts.Name = "checkBoxFloatingViewPorts";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFloatingViewPorts, true);
            this.checkBoxFloatingViewPorts.Size = new System.Drawing.Size(72, 16);
            this.checkBoxFloatingViewPorts.TabIndex = 5;
            this.checkBoxFloatingViewPorts.Text = "Docking";
            this.checkBoxFloatingViewPorts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxFloatingViewPorts.UseVisualStyleBackColor = false;
            this.checkBoxFloatingViewPorts.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // textBoxLogLinesToDump
            // 
            this.textBoxLogLinesToDump.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLogLinesToDump.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLogLinesToDump.Location = new System.Drawing.Point(128, 159);
            this.textBoxLogLinesToDump.Name = "textBoxLogLinesToDump";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLogLinesToDump, true);
            this.textBoxLogLinesToDump.Size = new System.Drawing.Size(48, 19);
            this.textBoxLogLinesToDump.TabIndex = 0;
            // 
            // comboBoxDefaultDistrict
            // 
            this.comboBoxDefaultDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDefaultDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDefaultDistrict.Location = new System.Drawing.Point(128, 30);
            this.comboBoxDefaultDistrict.MaxDropDownItems = 25;
            this.comboBoxDefaultDistrict.Name = "comboBoxDefaultDistrict";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDefaultDistrict, true);
            this.comboBoxDefaultDistrict.Size = new System.Drawing.Size(384, 19);
            this.comboBoxDefaultDistrict.TabIndex = 9;
            // 
            // labelServerURL
            // 
            this.labelServerURL.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.labelServerURL.BackColor = System.Drawing.Color.Transparent;
            this.labelServerURL.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelServerURL.Location = new System.Drawing.Point(152, 127);
            this.labelServerURL.Name = "labelServerURL";
            this.labelServerURL.Size = new System.Drawing.Size(360, 16);
            this.labelServerURL.TabIndex = 2;
            this.labelServerURL.Text = "Aktuel server URL:";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.Location = new System.Drawing.Point(8, 162);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(120, 23);
            this.label2.TabIndex = 7;
            this.label2.Text = "Antal log linier ved fejl";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.Location = new System.Drawing.Point(8, 33);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(128, 23);
            this.label3.TabIndex = 8;
            this.label3.Text = "Standard distrikt";
            // 
            // ctrlGeneralConfig
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.comboBoxDefaultDistrict);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.textBoxLogLinesToDump);
            this.Controls.Add(this.checkBoxFloatingViewPorts);
            this.Controls.Add(this.comboBoxDefaultLocalArea);
            this.Controls.Add(this.textBoxConfigFolder);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.labelBasicDataTimeout);
            this.Controls.Add(this.labelServerURL);
            this.Controls.Add(this.label2);
            this.Name = "ctrlGeneralConfig";
            this.Size = new System.Drawing.Size(528, 200);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        #region IConfigurator Members

        /// <summary>
        /// Writes control values into the GeneralConfig instance returned by ConfigFactory. Nothing
        /// here saves it elsewhere.
        /// </summary>
        public void populateMemory()
        {// from controls into config
          
            log.Debug("general config populateMemory begin");
            GeneralConfig genconfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            log.Debug("general config setting config folder");
            genconfig.ConfigFolder = textBoxConfigFolder.Text;
            // A non-integer entry such as "abc" makes int.Parse throw. The exception is swallowed,
            // so DumpLogSize keeps its previous value.
            try
            {
                genconfig.DumpLogSize = int.Parse(this.textBoxLogLinesToDump.Text);
            }
            catch { }

            // Index 0 counts as no choice and stores null. Any higher index stores its
            // SelectedValue parsed as an int, e.g. value "12" gives DefaultClinicId 12.
            if (comboBoxDefaultLocalArea.SelectedIndex > 0)
            {
                log.Debug("general config setting clinic id");
                genconfig.DefaultClinicId = int.Parse(comboBoxDefaultLocalArea.SelectedValue.ToString());

            }
            else
            {
                genconfig.DefaultClinicId = null;
                log.Debug("general config skipping default clinic");
            }

            // Same rule as for the local area. Index 0 clears DefaultChairId, so next time the
            // constructor takes the no-district branch.
            if (this.comboBoxDefaultDistrict.SelectedIndex > 0)
            {
                log.Debug("general config setting district id");
                genconfig.DefaultChairId = int.Parse(comboBoxDefaultDistrict.SelectedValue.ToString());


            }
            else
            {
                genconfig.DefaultChairId = null;
                log.Debug("general config skipping default district");
            }

            log.Debug("general config setting floating viewports");
            // Mirrors the constructor by writing the check box state back into floatingViewPorts.
            if (checkBoxFloatingViewPorts.Checked)
            {
                genconfig.floatingViewPorts = true;
            }
            else
            {
                genconfig.floatingViewPorts = false;
            }

          
            log.Debug("general config populateMemory end");

        }

        /// <summary>
        /// Exposes the watcher that InitializeComponent registered the editable controls with
        /// through SetNotifyOnChange.
        /// </summary>
        public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher
        {
            get { return guiWatcher1; }
        }

        public string title
        {
            get { return "Generelt"; }

        }

        /// <summary>
        /// Fixed values for IConfigControl, alongside the title "Generelt".
        /// </summary>
        public int position
        {
            get { return 3; }
        
        }  

        #endregion

        #region EventHandlers
        /// <summary>
        /// Keeps the district list in step with the chosen local area.
        /// </summary>
        void ComboBoxDefaultLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (comboBoxDefaultLocalArea.SelectedIndex > 0)
            {
                var localArea = ((LocalAreaObject)comboBoxDefaultLocalArea.SelectedItem);

                // Replaces the district items with the active districts that ActiveDistricts
                // returns for the selected area.
                DataManagerFactory.districtDataManager.Populate(comboBoxDefaultDistrict, localArea.ActiveDistricts(DataManagerFactory.districtDataManager), "Name", "");
                // More than one item means at least one real district after index 0, so the first
                // of them is selected. With only one item, the selection is left unchanged.
                if (comboBoxDefaultDistrict.Items.Count > 1)
                {
                    this.comboBoxDefaultDistrict.SelectedIndex = 1;
                }
            }
            else
            {
                // Index 0 on the local area clears the district list's data source, leaving no
                // district to pick.
                comboBoxDefaultDistrict.DataSource = null;
            }
        }
         
        #endregion
    }
}
