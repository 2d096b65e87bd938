/*
 * Lays out the statistics criteria: three pick lists, a municipality code box, a from/to period
 * and two buttons in a group box on a top panel, with an empty panel filling the rest for the
 * report. The control holds no handlers or data of its own; it only builds and places its
 * controls.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Statistics.UI.HealthcareStatistics
{
    /// <summary>
    /// The national health board statistics screen: local area, district, health visitor,
    /// municipality code and a period at the top; the report shows in the panel below, or goes to
    /// a spreadsheet.
    /// </summary>
    public class HealthcareStatisticsControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Internal so code elsewhere in the assembly can fill the pick lists, read the criteria,
        /// wire the buttons and put the report into panelReport.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxCriteria;
        private PrireRel.ObdeRa.Controls.Label labelLocalArea;
        private PrireRel.ObdeRa.Controls.Label labelDistrict;
        private PrireRel.ObdeRa.Controls.Label labelPerson;
        private PrireRel.ObdeRa.Controls.Label labelMunicipalCode;
        private PrireRel.ObdeRa.Controls.Label labelPeriod;
        private PrireRel.ObdeRa.Controls.Label labelPeriodTo;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPerson;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxMunicipalCode;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerFrom;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerTo;
        internal PrireRel.ObdeRa.Controls.Button buttonGenerate;
        internal PrireRel.ObdeRa.Controls.Button buttonExcel;
        internal System.Windows.Forms.Panel panelReport;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public HealthcareStatisticsControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Sets font, position, text and a fixed height of 16; each label sits 3 pixels below its
        /// field's top, e.g. 27 against 24, so the texts line up.
        /// </summary>
        private static void SetUpLabel(PrireRel.ObdeRa.Controls.Label label, string text, int x, int y, int width)
        {
            label.Font = new System.Drawing.Font("Verdana", 7F);
            label.Location = new System.Drawing.Point(x, y);
            label.Size = new System.Drawing.Size(width, 16);
            label.Text = text;
        }

        /// <summary>
        /// Every combo box is a pick-only list at x 128 and 200 wide, ending at 328 before the
        /// buttons at 344; the rows are 28 pixels apart (24, 52, 80).
        /// </summary>
        private static void SetUpComboBox(PrireRel.ObdeRa.Controls.ComboBox comboBox, int y, int tabIndex)
        {
            comboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            comboBox.Font = new System.Drawing.Font("Verdana", 7F);
            comboBox.Location = new System.Drawing.Point(128, y);
            comboBox.Size = new System.Drawing.Size(200, 20);
            comboBox.TabIndex = tabIndex;
        }

        /// <summary>
        /// Pickers are 68 wide: the from picker at 128 ends at 196, leaving room for the 20-wide
        /// "til" label at 204 before the to picker at 228.
        /// </summary>
        private static void SetUpDatePicker(PrireRel.ObdeRa.Controls.SimpleDateTimePicker picker, int x, int y, int tabIndex)
        {
            picker.BackColor = System.Drawing.Color.White;
            picker.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            picker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            picker.Font = new System.Drawing.Font("Verdana", 7F);
            picker.FourDigitYear = true;
            picker.Location = new System.Drawing.Point(x, y);
            picker.Size = new System.Drawing.Size(68, 16);
            picker.TabIndex = tabIndex;
        }

        #region Component Designer generated code
        /// <summary>
        /// Tab order runs through the combos (0 to 2), the municipality code (3), the two dates (4,
        /// 5) and the buttons (6, 7). panelReport is added before panelTop because WinForms docks
        /// the last-added control first, so the top panel takes its 190 pixels and the report panel
        /// fills what remains.
        /// </summary>
        private void InitializeComponent()
        {
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.groupBoxCriteria = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
            this.labelDistrict = new PrireRel.ObdeRa.Controls.Label();
            this.labelPerson = new PrireRel.ObdeRa.Controls.Label();
            this.labelMunicipalCode = new PrireRel.ObdeRa.Controls.Label();
            this.labelPeriod = new PrireRel.ObdeRa.Controls.Label();
            this.labelPeriodTo = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxPerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxMunicipalCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.simpleDateTimePickerFrom = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerTo = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.buttonGenerate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonExcel = new PrireRel.ObdeRa.Controls.Button();
            this.panelReport = new System.Windows.Forms.Panel();
            this.panelTop.SuspendLayout();
            this.groupBoxCriteria.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.Controls.Add(this.groupBoxCriteria);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(808, 190);
            this.panelTop.TabIndex = 0;
            // 
            // groupBoxCriteria
            // 
            this.groupBoxCriteria.Controls.Add(this.labelLocalArea);
            this.groupBoxCriteria.Controls.Add(this.comboBoxLocalArea);
            this.groupBoxCriteria.Controls.Add(this.labelDistrict);
            this.groupBoxCriteria.Controls.Add(this.comboBoxDistrict);
            this.groupBoxCriteria.Controls.Add(this.labelPerson);
            this.groupBoxCriteria.Controls.Add(this.comboBoxPerson);
            this.groupBoxCriteria.Controls.Add(this.labelMunicipalCode);
            this.groupBoxCriteria.Controls.Add(this.textBoxMunicipalCode);
            this.groupBoxCriteria.Controls.Add(this.labelPeriod);
            this.groupBoxCriteria.Controls.Add(this.simpleDateTimePickerFrom);
            this.groupBoxCriteria.Controls.Add(this.labelPeriodTo);
            this.groupBoxCriteria.Controls.Add(this.simpleDateTimePickerTo);
            this.groupBoxCriteria.Controls.Add(this.buttonGenerate);
            this.groupBoxCriteria.Controls.Add(this.buttonExcel);
            this.groupBoxCriteria.Location = new System.Drawing.Point(0, 0);
            this.groupBoxCriteria.Name = "groupBoxCriteria";
            this.groupBoxCriteria.Size = new System.Drawing.Size(440, 186);
            this.groupBoxCriteria.TabIndex = 0;
            this.groupBoxCriteria.TabStop = false;
            this.groupBoxCriteria.Text = "Sundhedsstyrelsen";
            SetUpLabel(this.labelLocalArea, "Lokalområde", 8, 27, 112);
            SetUpComboBox(this.comboBoxLocalArea, 24, 0);
            SetUpLabel(this.labelDistrict, "Distrikt", 8, 55, 112);
            SetUpComboBox(this.comboBoxDistrict, 52, 1);
            SetUpLabel(this.labelPerson, "Sundhedsplejerske", 8, 83, 112);
            SetUpComboBox(this.comboBoxPerson, 80, 2);
            SetUpLabel(this.labelMunicipalCode, "Kommunekode", 8, 111, 112);
            this.textBoxMunicipalCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMunicipalCode.Location = new System.Drawing.Point(128, 108);
            this.textBoxMunicipalCode.Size = new System.Drawing.Size(64, 20);
            this.textBoxMunicipalCode.TabIndex = 3;
            SetUpLabel(this.labelPeriod, "Periode", 8, 139, 112);
            SetUpDatePicker(this.simpleDateTimePickerFrom, 128, 138, 4);
            SetUpLabel(this.labelPeriodTo, "til", 204, 139, 20);
            SetUpDatePicker(this.simpleDateTimePickerTo, 228, 138, 5);
            // 
            // buttonGenerate
            // 
            this.buttonGenerate.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonGenerate.Location = new System.Drawing.Point(344, 24);
            this.buttonGenerate.Name = "buttonGenerate";
            this.buttonGenerate.Size = new System.Drawing.Size(84, 20);
            this.buttonGenerate.TabIndex = 6;
            this.buttonGenerate.Text = "&Dan rapport";
            this.buttonGenerate.UseVisualStyleBackColor = false;
            // 
            // buttonExcel
            // 
            this.buttonExcel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonExcel.Location = new System.Drawing.Point(344, 52);
            this.buttonExcel.Name = "buttonExcel";
            this.buttonExcel.Size = new System.Drawing.Size(84, 20);
            this.buttonExcel.TabIndex = 7;
            this.buttonExcel.Text = "&Excel";
            this.buttonExcel.UseVisualStyleBackColor = false;
            // 
            // panelReport
            // 
            this.panelReport.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelReport.Name = "panelReport";
            this.panelReport.TabIndex = 1;
            // 
            // HealthcareStatisticsControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.panelReport);
            this.Controls.Add(this.panelTop);
            this.Name = "HealthcareStatisticsControl";
            this.Size = new System.Drawing.Size(808, 560);
            this.groupBoxCriteria.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
