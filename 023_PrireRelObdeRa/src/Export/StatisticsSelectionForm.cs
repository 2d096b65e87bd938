/*
 * Modal picker for a statistics export: each of the three choice buttons stores its export type
 * and closes with OK, while Cancel clears the choice and closes with Cancel. Callers read
 * StatisticsExportType after ShowDialog returns.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Export
{
    public partial class StatisticsSelectionForm : Form
    {
        private StatisticsExportTypes? statisticsExportType;

        public StatisticsExportTypes? StatisticsExportType => statisticsExportType;

        public StatisticsSelectionForm()
            => this.InitializeComponent();

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            // Focusing Cancel first means pressing Enter or Space without choosing takes the
            // cancel path rather than starting an export.
            this.buttonCancel.Select();
        }

        private void button2_Click(object sender, EventArgs e)
        {
            this.statisticsExportType = null;
            this.DialogResult = DialogResult.Cancel;
        }

        private void buttonClose_Click(object sender, EventArgs e)
        {
            // This handler is wired to the Infants button.
            this.statisticsExportType = StatisticsExportTypes.Infant;
            this.DialogResult = DialogResult.OK;
        }

        private void button1_Click(object sender, EventArgs e)
        {
            this.statisticsExportType = StatisticsExportTypes.PreSchool;
            this.DialogResult = DialogResult.OK;
        }

        private void buttonPostSchool_Click(object sender, EventArgs e)
        {
            this.statisticsExportType = StatisticsExportTypes.LeavingSchool;
            this.DialogResult = DialogResult.OK;
        }
    }
}
