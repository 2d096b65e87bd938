/*
 * Drives the help-text administration screen, which edits stored help texts grouped by the
 * function they belong to. A help text's name starts with a function ID followed by a dot. The
 * module list holds one instance of each function that has help texts and is registered with
 * ModuleManager. Selecting a module loads its help texts, selecting a help text fills and enables
 * the detail boxes, and Save writes three of those boxes back and updates the store. Reset deletes
 * every help text after confirmation. Private helpers can also generate blank help texts from a
 * screen's controls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using System.IO;
using System.Reflection;
using log4net;
using PrireRel.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;

using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.HelpText.DL;
using DataObject = PrireRel.Data.DataObject;

namespace PrireRel.ObdeRa.Administration.UI.HelpText
{
    public class HelpTextUIP : BaseUIP
    {
        private HelpTextControl ctrl;

        /// <summary>
        /// The ID and display name identify this screen as a function in its own right.
        /// </summary>
        public HelpTextUIP()
            : base()
        {
            this.FunctionID = "F13210";
            this.FunctionName = "Administration Help";
        }
        public override void startFunction()
        {
            // Calling it without arguments is the same as passing null; the arguments are never
            // read.
            startFunction(null);
        }
        public override void startFunction(FunctionArguments args)
        {
            this.ctrl = new HelpTextControl();

            // The control stays disabled while events are wired and data loads, and is enabled
            // again only after LoadHelpTexts returns.
            this.ctrl.Enabled = false;
            this.MainControl = ctrl;
            // Each list gets a default sort column, taken from the DisplayIndex of the
            // function-name column for modules and the name column for help texts.
            ctrl.listViewModules.DefaultSortedColumnIndex = ctrl.columnHeaderFunctionName.DisplayIndex;
            ctrl.listViewHelpText.DefaultSortedColumnIndex = ctrl.columnHeaderName.DisplayIndex;
            ctrl.listViewHelpText.ListViewFormat = new HelpTextViewFormat();

            ctrl.listViewModules.SelectedIndexChanged += new EventHandler(listViewModules_SelectedIndexChanged);
            ctrl.listViewHelpText.SelectedIndexChanged += new EventHandler(listViewHelpText_SelectedIndexChanged);
            ctrl.buttonReset.Click += new EventHandler(buttonReset_Click);
            ctrl.buttonSave.Click += new EventHandler(buttonSave_Click);

            // Loading happens after the handlers are attached, so selecting the first module in
            // LoadHelpTexts can already reach listViewModules_SelectedIndexChanged.
            this.LoadHelpTexts();
            this.ctrl.Enabled = true;
        }

        private void LoadHelpTexts()
        {
            IEnumerable<BaseUIP> uips = GetUIPsWithHelpText();
            ctrl.listViewModules.Populate(uips, new HelpTextModulesViewFormat());
            // With no modules, nothing is selected and the help-text list and detail boxes are
            // left untouched.
            if (ctrl.listViewModules.Items.Count > 0)
            {
                ctrl.listViewModules.TopItem.Selected = true;
            }
        }

        /// <summary>
        /// Reads every stored help text and keeps one UIP per function ID. For example,
        /// "F13210.textBoxName" and "F13210.textBoxDescription" both give "F13210", so only one
        /// instance is created.
        /// </summary>
        private IEnumerable<BaseUIP>  GetUIPsWithHelpText()
        {
            DataList dl = DataManagerFactory.HelpTextDataManager.GetDataList();
            Dictionary<string, BaseUIP> d = new Dictionary<string, BaseUIP>();
            foreach (HelpTextObject hto in dl)
            {
                string functionId = GetFunctionIdFromName(hto.Name);
                // Names without a usable prefix are skipped, as are IDs already seen, so each
                // module is looked up and instantiated once.
                if (functionId != null && !d.ContainsKey(functionId))
                {
                    BaseUIP uip = GetUIPFromFunctionId(functionId);
                    if (uip != null)
                    {
                        d.Add(uip.FunctionID, uip);
                    }
                }
            }
            return d.Values;

        }

        /// <summary>
        /// Returns null for blank IDs and for IDs ModuleManager does not know, so stored names with
        /// unknown prefixes drop out silently.
        /// </summary>
        private BaseUIP GetUIPFromFunctionId(string functionId)
        {
            if (!string.IsNullOrWhiteSpace(functionId) && ModuleManager.HasModule(functionId))
            {
                return (BaseUIP)ModuleManager.CreateInstance(functionId);
            }
            return null;
        }

        /// <summary>
        /// The prefix runs up to the first dot: "F13210.panel.textBox" gives "F13210". A missing
        /// dot, or a dot at position 0, gives null.
        /// </summary>
        private string GetFunctionIdFromName(string name)
        {
            if (!string.IsNullOrWhiteSpace(name))
            {
                int index = name.IndexOf(".");
                if (index > 0)
                {
                    return name.Substring(0, index);
                }
            }
            return null;
        }
        void listViewHelpText_SelectedIndexChanged(object sender, EventArgs e)
        {

            // Only the first selected object is shown; an empty selection clears and disables the
            // detail boxes.
            if (this.ctrl.listViewHelpText.SelectedObjects.Count > 0)
            {
                HelpTextSelected((PrireRel.HelpText.DL.HelpTextObject)this.ctrl.listViewHelpText.SelectedObjects[0]);
            }
            else
            {
                this.NoHelpTextSelected();
            }
        }

        private void ClearHelpTextDetails()
        {
            this.ctrl.textBoxFunctionID.Text = "";
            this.ctrl.textBoxFunctionName.Text = "";
            this.ctrl.textBoxHelpText.Text = "";
            this.ctrl.textBoxName.Text = "";
            this.ctrl.textBoxShortName.Text = "";
            this.ctrl.textBoxDescription.Text = "";
            this.ctrl.textBoxHelpTextId.Text = "";
        }

        private void FillHelpTextDetails(PrireRel.HelpText.DL.HelpTextObject hto)
        {
            // A fresh UIP instance is created on every selection, only to show its FunctionID and
            // FunctionName; unknown prefixes leave both boxes blank.
            BaseUIP uip = GetUIPFromFunctionId(GetFunctionIdFromName(hto.Name));
            if (uip != null)
            {
                this.ctrl.textBoxFunctionID.Text = uip.FunctionID;
                this.ctrl.textBoxFunctionName.Text = uip.FunctionName;                
            }
            else
            {
                this.ctrl.textBoxFunctionID.Text = "";
                this.ctrl.textBoxFunctionName.Text = "";
            }
            this.ctrl.textBoxHelpText.Text = hto.Text;
            this.ctrl.textBoxDescription.Text = hto.Description;
            this.ctrl.textBoxName.Text = hto.Name;
            this.ctrl.textBoxShortName.Text = GetShortNameFromName(hto.Name);
            this.ctrl.textBoxHelpTextId.Text = hto.HelpTextId.ToString();
        }

        /// <summary>
        /// Returns the part after the last dot: "F13210.panel.textBoxName" gives "textBoxName". A
        /// name with no dot, or with a dot only at position 0, is returned whole, and a blank name
        /// gives "".
        /// </summary>
        public static string GetShortNameFromName(string name)
        {
            if (!string.IsNullOrWhiteSpace(name))
            {
                string id = name;
                int index = id.LastIndexOf(".");
                if (index > 0)
                {
                    return id.Substring(index + 1);
                }
                else
                {
                    return name;
                }
            }
            else
            {
                return "";
            }
        }

        void listViewModules_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.ctrl.listViewModules.SelectedObjects.Count > 0)
            {
                BaseUIP selectedUIP = (BaseUIP)this.ctrl.listViewModules.SelectedObjects[0];
                DataFilterList dfl = new DataFilterList();
                // The help texts are fetched with a filter on names beginning with the module's
                // FunctionID, and the first one is selected so its details appear straight away.
                dfl.Add(new SingleFieldStartsWithFilter("name", selectedUIP.FunctionID));
                DataList dl = DataManagerFactory.HelpTextDataManager.GetDataList(dfl);
                this.ctrl.listViewHelpText.DataList = dl;
                if (this.ctrl.listViewHelpText.Items.Count > 0)
                {
                    this.ctrl.listViewHelpText.TopItem.Selected = true;
                }
            }
            else
            {
                // With no module selected, the help-text list and details are cleared together.
                this.ctrl.listViewHelpText.Items.Clear();
                this.NoHelpTextSelected();
            }
        }
        private void NoHelpTextSelected()
        {
            this.ClearHelpTextDetails();
            this.HelpTextEnabled(false);
        }

        private void HelpTextSelected(HelpTextObject hto)
        {
            this.FillHelpTextDetails(hto);
            this.HelpTextEnabled(true);
        }

        /// <summary>
        /// Only the detail text boxes are switched; the lists and buttons stay as they are.
        /// </summary>
        private void HelpTextEnabled(bool enabled)
        {
            this.ctrl.textBoxFunctionID.Enabled = enabled;
            this.ctrl.textBoxFunctionName.Enabled = enabled;
            this.ctrl.textBoxHelpText.Enabled = enabled;
            this.ctrl.textBoxName.Enabled = enabled;
            this.ctrl.textBoxDescription.Enabled = enabled;
            this.ctrl.textBoxHelpTextId.Enabled = enabled;
            this.ctrl.textBoxHelpTextId.Enabled = enabled;
            this.ctrl.textBoxShortName.Enabled = enabled;
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            // Save does nothing unless a help text is selected, and it acts on the first selected
            // one.
            if (this.ctrl.listViewHelpText.SelectedObjects.Count > 0)
            {
                SaveHelpTextObject((HelpTextObject)this.ctrl.listViewHelpText.SelectedObjects[0]);
            }
        }

        private void SaveHelpTextObject(HelpTextObject hto)
        {
            FillHelpTextObjectFromGUI(hto);
            DataManagerFactory.HelpTextDataManager.Update(hto);
        }

        /// <summary>
        /// Only description, name and text are copied back; the function, short-name and ID boxes
        /// are display-only and are not written to the object.
        /// </summary>
        private void FillHelpTextObjectFromGUI(HelpTextObject hto)
        {
            hto.Description = this.ctrl.textBoxDescription.Text;
            hto.Name = this.ctrl.textBoxName.Text;
            hto.Text = this.ctrl.textBoxHelpText.Text;
        }

        void buttonReset_Click(object sender, EventArgs e)
        {
            // The second button, No, is the default, so pressing Enter does not wipe the help
            // texts.
            if (MessageBox.Show("Er du HELT sikker på du vil nulstille ALLE hjælpeteksterne?", "Nulstil hjælpetekster", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes)
            {
                this.ResetHelpText();
            }
        }

        private void ResetHelpText()
        {
            // After deletion the lists are rebuilt from what is left in the store.
            DeleteAllHelpObjects();
            LoadHelpTexts();
        }

        private void DeleteAllHelpObjects(string functionId)
        {
            // The filter adds the dot, so for "F13210" only names beginning "F13210." are matched.
            // The result is copied to an array before removal, so each Remove works on a fixed
            // snapshot.
            DataObject[] arr = DataManagerFactory.HelpTextDataManager.GetDataList(new SingleFieldStartsWithFilter("name", functionId + ".")).ToArray();
            foreach (HelpTextObject hto in arr)
            {
                DataManagerFactory.HelpTextDataManager.Remove(hto);
            }
        }

        private void DeleteAllHelpObjects()
        {
            // Every stored help text is removed one at a time, working from an array snapshot of
            // the full list.
            DataObject[] arr = DataManagerFactory.HelpTextDataManager.GetDataList().ToArray();
            foreach (HelpTextObject hto in arr)
            {
                DataManagerFactory.HelpTextDataManager.Remove(hto);
            }
        }

        /// <summary>
        /// Creates one blank help text for each relevant control under the given control, named by
        /// HelpManager.GenerateName from the function ID and the control.
        /// </summary>
        private void GenerateHelpObjectsFromControl(string functionId, Control c)
        {
            string[] names = GetSubControlNamesFromControl(functionId, c);
            foreach (string name in names)
            {
                GenerateNewHelpTextObject(name);
            }
        }

        private string[] GetSubControlNamesFromControl(string functionId, Control control)
        {
            List<Control> rlt = this.GetRelevantControls(control);
            List<string> names = new List<string>();
            foreach (Control c in rlt)
            {
                names.Add(HelpManager.GenerateName(functionId, c));
            }
            return names.ToArray();
        }

        private void GenerateHelpObjectsFromUIP(string functionId)
        {
            string[] arr = GetControlIdsFromUIP(functionId);
            foreach (string name in arr)
            {
                GenerateNewHelpTextObject(name);
            }
        }

        /// <summary>
        /// New objects start with an empty description and text, so only the name carries
        /// information until an administrator edits it.
        /// </summary>
        private void GenerateNewHelpTextObject(string name)
        {
            HelpTextObject hto = new HelpTextObject();
            hto.Name = name;
            hto.Description = "";
            hto.Text = "";
            DataManagerFactory.HelpTextDataManager.Create(hto);
        }

        private string[] GetControlIdsFromUIP(string functionId)
        {
            // Unlike GetUIPFromFunctionId, this does not check HasModule before calling
            // CreateInstance.
            BaseUIP uip = (BaseUIP)ModuleManager.CreateInstance(functionId);
            List<Control> rlt = GetControlsFromUIP(uip);
            List<string> names = new List<string>();
            foreach (Control c in rlt)
            {
                names.Add(HelpManager.GenerateName(uip, c));
            }
            return names.ToArray();
        }

        private List<Control> GetControlsFromUIP(BaseUIP uip)
        {
            // startFunction is run on the new instance to build its MainControl, as this class's
            // own startFunction does; this means all of that screen's own start-up work runs.
            uip.startFunction();
            Control c = uip.MainControl;
            return GetRelevantControls(c);
        }

        /// <summary>
        /// Collects the sub-controls of five control types, one type after another. Only these
        /// types are given help texts.
        /// </summary>
        private List<Control> GetRelevantControls(Control control)
        {
            List<Control> rlt = new List<Control>();
            rlt.AddRange(UIHelper.GetAllSubControlsByType(control, typeof(PrireRel.ObdeRa.Controls.CheckBox)));
            rlt.AddRange(UIHelper.GetAllSubControlsByType(control, typeof(PrireRel.ObdeRa.Controls.ComboBox)));
            rlt.AddRange(UIHelper.GetAllSubControlsByType(control, typeof(PrireRel.ObdeRa.Controls.TextBox)));
            rlt.AddRange(UIHelper.GetAllSubControlsByType(control, typeof(PrireRel.ObdeRa.Controls.Label)));
            rlt.AddRange(UIHelper.GetAllSubControlsByType(control, typeof(PrireRel.ObdeRa.Controls.SimpleDateTimePicker)));
            return rlt;
        }

        /// <summary>
        /// This logger is shared by all instances of the class and named after it.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
