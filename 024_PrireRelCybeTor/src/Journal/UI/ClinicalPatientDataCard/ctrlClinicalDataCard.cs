/*
 * Builds the journal card layout in code: a 30-pixel top strip holding the journal chooser and two
 * buttons, and under it a horizontal split with five tabs in the upper half and an empty panel in
 * the lower half. No event handlers are wired here, and the fields are internal so other code in
 * the assembly can fill and hook them.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.ClinicalPatientDataCard
{
    /// <summary>
    /// The view of the patient journal card (M51): the department journal chooser with the
    /// appointment and NemSMS buttons on top, the tabs of tasks, phases, schemas, materials and
    /// notes above the split, and the journal input (M70) below it. The child screens are loaded
    /// into the panels and tab pages by the UIP.
    /// </summary>
    public class ctrlClinicalDataCard : UserControl
    {
        internal PrireRel.Controls.Panel panelTop;
        internal PrireRel.Controls.ComboBox cmbDepartmentJournals;
        internal PrireRel.Controls.Button buttonNewAppointment;
        internal PrireRel.Controls.Button buttonSendNemSMS;
        internal PrireRel.Controls.SplitContainer splitContainerMain;
        internal TabControl tabControl1;
        internal TabPage tabTasks;
        internal TabPage tabPhases;
        internal TabPage tabSchemas;
        internal TabPage tabMaterials;
        internal TabPage tabPageNotes;
        internal PrireRel.Controls.Panel panelM51_A;
        internal PrireRel.Controls.Panel panelM70;

        public ctrlClinicalDataCard()
        {
            InitializeComponent();
        }

        private static TabPage Tab(string name, string text)
        {
            TabPage page = new TabPage(text);
            page.Name = name;
            return page;
        }

        /// <summary>
        /// The top strip is added after the split so that it is docked first, and the filled split
        /// then takes only the space left under it; adding them the other way round would let the
        /// split lie under the strip.
        /// </summary>
        private void InitializeComponent()
        {
            panelTop = new PrireRel.Controls.Panel();
            cmbDepartmentJournals = new PrireRel.Controls.ComboBox();
            buttonNewAppointment = new PrireRel.Controls.Button();
            buttonSendNemSMS = new PrireRel.Controls.Button();
            splitContainerMain = new PrireRel.Controls.SplitContainer();
            tabControl1 = new TabControl();
            tabTasks = Tab("tabTasks", "Opgaver");
            tabPhases = Tab("tabPhases", "Faser");
            tabSchemas = Tab("tabSchemas", "Skemaer");
            tabMaterials = Tab("tabMaterials", "Materialer");
            tabPageNotes = Tab("tabPageNotes", "Notater");
            panelM51_A = new PrireRel.Controls.Panel();
            panelM70 = new PrireRel.Controls.Panel();
            ((System.ComponentModel.ISupportInitialize)splitContainerMain).BeginInit();
            splitContainerMain.Panel1.SuspendLayout();
            splitContainerMain.Panel2.SuspendLayout();
            splitContainerMain.SuspendLayout();
            SuspendLayout();

            cmbDepartmentJournals.DropDownStyle = ComboBoxStyle.DropDownList;
            cmbDepartmentJournals.Location = new Point(4, 4);
            cmbDepartmentJournals.Size = new Size(260, 21);
            cmbDepartmentJournals.Name = "cmbDepartmentJournals";

            buttonNewAppointment.Location = new Point(272, 3);
            buttonNewAppointment.Size = new Size(100, 23);
            buttonNewAppointment.Text = "Ny aftale";
            buttonNewAppointment.Name = "buttonNewAppointment";

            buttonSendNemSMS.Location = new Point(378, 3);
            buttonSendNemSMS.Size = new Size(100, 23);
            buttonSendNemSMS.Text = "Send NemSMS";
            buttonSendNemSMS.Name = "buttonSendNemSMS";

            panelTop.Dock = DockStyle.Top;
            panelTop.Height = 30;
            panelTop.Name = "panelTop";
            panelTop.Controls.AddRange(new System.Windows.Forms.Control[] { cmbDepartmentJournals, buttonNewAppointment, buttonSendNemSMS });

            panelM51_A.Dock = DockStyle.Fill;
            panelM51_A.Name = "panelM51_A";
            tabTasks.Controls.Add(panelM51_A);
            tabControl1.TabPages.AddRange(new TabPage[] { tabTasks, tabPhases, tabSchemas, tabMaterials, tabPageNotes });
            tabControl1.Dock = DockStyle.Fill;
            tabControl1.Name = "tabControl1";

            panelM70.Dock = DockStyle.Fill;
            panelM70.Name = "panelM70";

            splitContainerMain.Dock = DockStyle.Fill;
            splitContainerMain.Orientation = Orientation.Horizontal;
            splitContainerMain.Name = "splitContainerMain";
            splitContainerMain.Panel1.Controls.Add(tabControl1);
            splitContainerMain.Panel2.Controls.Add(panelM70);

            Controls.Add(splitContainerMain);
            Controls.Add(panelTop);
            Name = "ctrlClinicalDataCard";
            Size = new Size(700, 500);
            splitContainerMain.Panel1.ResumeLayout(false);
            splitContainerMain.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)splitContainerMain).EndInit();
            splitContainerMain.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
