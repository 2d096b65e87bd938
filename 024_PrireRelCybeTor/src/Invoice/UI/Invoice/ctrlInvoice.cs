/*
 * Builds the invoice editor as three docked regions: a top band of read-only patient, invoice and
 * transfer-flag labels, the line sheet filling the middle, and a bottom band with the editable
 * settings, balance and share fields and the buttons. Small helpers do the repeated layout:
 * Caption and Value put a text and its value label on a row, Place names, positions and parents
 * any control, and Watch registers the editable fields with guiWatcher.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Invoice.UI.ListViewEx;

namespace PrireRel.CybeTor.Invoice.UI.Invoice
{
    /// <summary>
    /// The view of the invoice (M0030): patient and invoice facts at the top, the editable sheet
    /// of invoice lines in the middle, and below it the invoice's settings, balances, shares and
    /// totals with the save and print buttons. The five centre panels are placed by the UIP
    /// from the control's width.
    /// </summary>
    public class ctrlInvoice : UserControl
    {
        private IContainer components;
        internal PrireRel.Controls.GUIWatcher guiWatcher;
        internal Sheet sheet1;
        internal Panel panelCent1, panelCent2, panelCent3, panelCent4, panelCent5;
        internal Label labelNameVal, labelCprVal, labelAddressVal, labelPostNrVal;
        internal Label labelInvNrVal, labelCreatedVal, labelLastModVal;
        internal Label labelEcoFlag, labelEconomyDate, labelInsFlag, labelInsDate, labelDanFlag, labelDanDate;
        internal PrireRel.Controls.ComboBox comboBoxInvoiceStatus, comboBoxElderPlan, comboBoxGrpNum, comboBoxTrmtProv;
        internal PrireRel.CybeTor.Controls.ClinicSelector controlClinicSelector;
        internal DateTimePicker dateTimePickerTrmtStart, dateTimePickerTrmtEnd, dateTimePickerLastRDUDate;
        internal TextBox textBoxCurrentbalance, textBoxHealthInsPerc, textBoxInvNrTek, textBoxStats, textBoxComment;
        internal CheckBox checkBoxCountLastYearBalance, checkBoxRate;
        internal Label labelBalanceVal, labelBalCap, labelBalVal;
        internal Label labelPtShareWithInsShare, labelPtShareWithoutInsShare, labelGrantFromTCard;
        internal Label labelBKGrantWithTCard, labelBKGrantWithoutTCard;
        internal Label labelVal1, labelVal2, labelTotalCap, labelTotal;
        internal PrireRel.Controls.Button buttonSave, buttonSaveClose, buttonPrintBill, buttonPrintBillWOGrant, buttonPrintPage, buttonCancel;

        public ctrlInvoice()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Dock is None so the panel keeps the bounds later set with SetBounds instead of
        /// stretching to its parent.
        /// </summary>
        private static Panel Column(string name)
        {
            Panel panel = new Panel();
            panel.Name = name;
            panel.Dock = DockStyle.None;
            return panel;
        }

        /// <summary>
        /// Shifts the caption down 3 pixels so its text lines up with the field on the same row.
        /// </summary>
        private static Label Caption(System.Windows.Forms.Control parent, string text, int x, int y)
        {
            Label label = new Label();
            label.Text = text;
            label.Location = new Point(x, y + 3);
            label.Size = new Size(150, 16);
            parent.Controls.Add(label);
            return label;
        }

        private static T Place<T>(System.Windows.Forms.Control parent, T control, string name, int x, int y, int width) where T : System.Windows.Forms.Control
        {
            control.Name = name;
            control.Location = new Point(x, y);
            control.Width = width;
            parent.Controls.Add(control);
            return control;
        }

        /// <summary>
        /// With a null caption only the value label is made, still at x 156; callers use this for a
        /// value whose caption is made separately or that needs none.
        /// </summary>
        private Label Value(System.Windows.Forms.Control parent, string caption, string name, int y)
        {
            if (caption != null)
            {
                Caption(parent, caption, 4, y);
            }
            Label label = Place(parent, new Label(), name, 156, y + 3, 110);
            label.Height = 16;
            return label;
        }

        /// <summary>
        /// Each control passed here is set to notify on change; an editable field left out of the
        /// call is not registered.
        /// </summary>
        private void Watch(params System.Windows.Forms.Control[] controls)
        {
            foreach (System.Windows.Forms.Control control in controls)
            {
                guiWatcher.SetNotifyOnChange(control, true);
            }
        }

        /// <summary>
        /// Controls.Add runs sheet1 first and panelTop last because WinForms docks later-added
        /// controls first: the top and bottom bands take their heights and the filled sheet gets
        /// what remains. Each flag label is moved from x 156 to x 4 so it sits where a caption
        /// would, while the date label made on the same row, such as labelEconomyDate at y 4, stays
        /// at x 156 beside it.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            guiWatcher = new PrireRel.Controls.GUIWatcher(components);
            sheet1 = new Sheet(components);
            Panel panelTop = new Panel();
            Panel panelBottom = new Panel();
            panelCent1 = Column("panelCent1");
            panelCent2 = Column("panelCent2");
            panelCent3 = Column("panelCent3");
            panelCent4 = Column("panelCent4");
            panelCent5 = Column("panelCent5");
            SuspendLayout();

            // Top band: patient, invoice and the three transfer flags.
            panelTop.Dock = DockStyle.Top;
            panelTop.Height = 96;
            panelCent1.SetBounds(0, 0, 300, 96);
            panelCent2.SetBounds(300, 0, 300, 96);
            panelCent3.SetBounds(600, 0, 300, 96);
            labelNameVal = Value(panelCent1, "Navn", "labelNameVal", 4);
            labelCprVal = Value(panelCent1, "Cpr", "labelCprVal", 24);
            labelAddressVal = Value(panelCent1, "Adresse", "labelAddressVal", 44);
            labelPostNrVal = Value(panelCent1, "Postnr.", "labelPostNrVal", 64);
            labelInvNrVal = Value(panelCent2, "Faktura nr.", "labelInvNrVal", 4);
            labelCreatedVal = Value(panelCent2, "Oprettet", "labelCreatedVal", 24);
            labelLastModVal = Value(panelCent2, "Sidst rettet", "labelLastModVal", 44);
            labelEcoFlag = Value(panelCent3, null, "labelEcoFlag", 4);
            labelEcoFlag.Left = 4;
            labelEconomyDate = Value(panelCent3, null, "labelEconomyDate", 4);
            labelInsFlag = Value(panelCent3, null, "labelInsFlag", 24);
            labelInsFlag.Left = 4;
            labelInsDate = Value(panelCent3, null, "labelInsDate", 24);
            labelDanFlag = Value(panelCent3, null, "labelDanFlag", 44);
            labelDanFlag.Left = 4;
            labelDanDate = Value(panelCent3, null, "labelDanDate", 44);
            panelTop.Controls.AddRange(new System.Windows.Forms.Control[] { panelCent1, panelCent2, panelCent3 });

            // Middle: the invoice lines.
            sheet1.Name = "sheet1";
            sheet1.Dock = DockStyle.Fill;

            // Bottom band: settings to the left, balances and shares in the two centre columns.
            panelBottom.Dock = DockStyle.Bottom;
            panelBottom.Height = 250;
            Panel panelSettings = new Panel();
            panelSettings.SetBounds(0, 0, 300, 250);
            panelCent4.SetBounds(300, 0, 300, 250);
            panelCent5.SetBounds(600, 0, 300, 250);

            Caption(panelSettings, "Status", 4, 4);
            comboBoxInvoiceStatus = Place(panelSettings, new PrireRel.Controls.ComboBox(), "comboBoxInvoiceStatus", 156, 4, 140);
            comboBoxInvoiceStatus.DropDownStyle = ComboBoxStyle.DropDownList;
            Caption(panelSettings, "Klinik", 4, 28);
            controlClinicSelector = Place(panelSettings, new PrireRel.CybeTor.Controls.ClinicSelector(), "controlClinicSelector", 156, 28, 140);
            Caption(panelSettings, "Behandler", 4, 52);
            comboBoxTrmtProv = Place(panelSettings, new PrireRel.Controls.ComboBox(), "comboBoxTrmtProv", 156, 52, 140);
            comboBoxTrmtProv.DropDownStyle = ComboBoxStyle.DropDownList;
            Caption(panelSettings, "Behandling start", 4, 76);
            dateTimePickerTrmtStart = Place(panelSettings, new DateTimePicker(), "dateTimePickerTrmtStart", 156, 76, 140);
            dateTimePickerTrmtStart.Format = DateTimePickerFormat.Short;
            Caption(panelSettings, "Behandling slut", 4, 100);
            dateTimePickerTrmtEnd = Place(panelSettings, new DateTimePicker(), "dateTimePickerTrmtEnd", 156, 100, 140);
            dateTimePickerTrmtEnd.Format = DateTimePickerFormat.Short;
            Caption(panelSettings, "Sidste RDU", 4, 124);
            dateTimePickerLastRDUDate = Place(panelSettings, new DateTimePicker(), "dateTimePickerLastRDUDate", 156, 124, 140);
            dateTimePickerLastRDUDate.Format = DateTimePickerFormat.Short;
            dateTimePickerLastRDUDate.ShowCheckBox = true;
            Caption(panelSettings, "Ældreplan", 4, 148);
            comboBoxElderPlan = Place(panelSettings, new PrireRel.Controls.ComboBox(), "comboBoxElderPlan", 156, 148, 140);
            comboBoxElderPlan.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxElderPlan.Items.AddRange(new object[] { "", "1", "2", "3" });
            Caption(panelSettings, "Danmark gruppe", 4, 172);
            comboBoxGrpNum = Place(panelSettings, new PrireRel.Controls.ComboBox(), "comboBoxGrpNum", 156, 172, 140);
            comboBoxGrpNum.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxGrpNum.Items.AddRange(new object[] { "", "0", "1", "2", "5" });
            Caption(panelSettings, "Lab. faktura nr.", 4, 196);
            textBoxInvNrTek = Place(panelSettings, new TextBox(), "textBoxInvNrTek", 156, 196, 140);
            Caption(panelSettings, "Statistik", 4, 220);
            textBoxStats = Place(panelSettings, new TextBox(), "textBoxStats", 156, 220, 140);

            Caption(panelCent4, "Tilskud %", 4, 4);
            textBoxHealthInsPerc = Place(panelCent4, new TextBox(), "textBoxHealthInsPerc", 156, 4, 110);
            Caption(panelCent4, "Pt. udlagt", 4, 28);
            textBoxCurrentbalance = Place(panelCent4, new TextBox(), "textBoxCurrentbalance", 156, 28, 110);
            checkBoxCountLastYearBalance = Place(panelCent4, new CheckBox(), "checkBoxCountLastYearBalance", 4, 52, 260);
            checkBoxCountLastYearBalance.Text = "Medregn sidste års saldo";
            checkBoxRate = Place(panelCent4, new CheckBox(), "checkBoxRate", 4, 76, 260);
            checkBoxRate.Text = "Rate";
            labelBalanceVal = Value(panelCent4, "Saldo tandkonto", "labelBalanceVal", 100);
            labelBalCap = Caption(panelCent4, "Pt. udlagt før regning", 4, 124);
            labelBalCap.Name = "labelBalCap";
            labelBalVal = Value(panelCent4, null, "labelBalVal", 124);
            Caption(panelCent4, "Kommentar", 4, 148);
            textBoxComment = Place(panelCent4, new TextBox(), "textBoxComment", 4, 168, 290);
            textBoxComment.Multiline = true;
            textBoxComment.Height = 76;

            labelPtShareWithInsShare = Value(panelCent5, "Pt. andel med tilskud", "labelPtShareWithInsShare", 4);
            labelPtShareWithoutInsShare = Value(panelCent5, "Pt. andel uden tilskud", "labelPtShareWithoutInsShare", 24);
            labelGrantFromTCard = Value(panelCent5, "Tilskud fra tilskudskort", "labelGrantFromTCard", 44);
            labelBKGrantWithTCard = Value(panelCent5, "BK tilskud med kort", "labelBKGrantWithTCard", 64);
            labelBKGrantWithoutTCard = Value(panelCent5, "BK tilskud uden kort", "labelBKGrantWithoutTCard", 84);
            labelVal1 = Value(panelCent5, "Fra tandkonto", "labelVal1", 104);
            labelVal2 = Value(panelCent5, "Rest", "labelVal2", 124);
            labelTotalCap = Caption(panelCent5, "I alt", 4, 148);
            labelTotalCap.Name = "labelTotalCap";
            labelTotal = Value(panelCent5, null, "labelTotal", 148);

            buttonSave = Place(panelCent5, new PrireRel.Controls.Button(), "buttonSave", 4, 176, 90);
            buttonSave.Text = "&Gem";
            buttonSaveClose = Place(panelCent5, new PrireRel.Controls.Button(), "buttonSaveClose", 98, 176, 90);
            buttonSaveClose.Text = "Gem og &luk";
            buttonCancel = Place(panelCent5, new PrireRel.Controls.Button(), "buttonCancel", 192, 176, 90);
            buttonCancel.Text = "&Annuller";
            buttonPrintBill = Place(panelCent5, new PrireRel.Controls.Button(), "buttonPrintBill", 4, 204, 90);
            buttonPrintBill.Text = "&Udskriv";
            buttonPrintBillWOGrant = Place(panelCent5, new PrireRel.Controls.Button(), "buttonPrintBillWOGrant", 98, 204, 90);
            buttonPrintBillWOGrant.Text = "Uden tilskud";
            buttonPrintPage = Place(panelCent5, new PrireRel.Controls.Button(), "buttonPrintPage", 192, 204, 90);
            buttonPrintPage.Text = "Udskriv side";

            panelBottom.Controls.AddRange(new System.Windows.Forms.Control[] { panelSettings, panelCent4, panelCent5 });

            Watch(comboBoxInvoiceStatus, comboBoxElderPlan, comboBoxGrpNum, comboBoxTrmtProv, dateTimePickerTrmtStart, dateTimePickerTrmtEnd, dateTimePickerLastRDUDate,
                textBoxCurrentbalance, textBoxHealthInsPerc, textBoxInvNrTek, textBoxStats, textBoxComment, checkBoxCountLastYearBalance, checkBoxRate);

            Controls.Add(sheet1);
            Controls.Add(panelBottom);
            Controls.Add(panelTop);
            Name = "ctrlInvoice";
            Size = new Size(900, 600);
            ResumeLayout(false);
        }
    }
}
