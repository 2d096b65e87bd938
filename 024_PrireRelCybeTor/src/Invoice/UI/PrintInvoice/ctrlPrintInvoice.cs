/*
 * Lays out a white, scrollable print page of absolutely placed labels: clinic details on the
 * right, patient details on the left, the invoice facts in a grid, a lines list with column sums,
 * and an account section of caption and amount rows. Add creates and adds each label, and Value
 * adds an empty right-aligned amount label at x 460.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Invoice.UI.PrintInvoice
{
    /// <summary>
    /// The view of the invoice print (M0040): clinic and patient header, the invoice's facts, its
    /// lines, the column sums and the account values, with print and cancel buttons. The UIP
    /// fills every value label.
    /// </summary>
    public class ctrlPrintInvoice : UserControl
    {
        internal Label labelClinicName, labelClinicAdd, labelClinicPost, labelClinicPhone, labelClinicEmail;
        internal Label labelName, labelAddress, labelPost, labelCpr, labelDate;
        internal Label labelInvNumCap, labelInvNum, labelInvDateCap, labelInvDate, labelFakNumLab;
        internal Label labelTrmtStart, labelTrmtEnd, labelTrmtProv, labelLastRDU, labelElderPlan, labelPerc, labelDanmarkGrp, labelRateAnswer, labelStatic;
        internal Label labelPatientExpenditureBeforeInvoiceDescription, labelPatientExpenditureBeforeInvoiceAmount;
        internal Label labelSumCol1, labelSumCol2, labelSumCol3;
        internal Label labelDyn1, labelDyn2, labelDyn3, labelDyn5, label32;
        internal Label labelVal1, labelVal2, labelVal3, labelVal4, labelVal5, labelVal6, labelVal7, labelVal8;
        internal ListView listView;
        internal PrireRel.Controls.Button buttonPrint;
        internal PrireRel.Controls.Button buttonCancel;

        public ctrlPrintInvoice()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Height is fixed at 16 and labels go straight onto the control, so rows placed 18 pixels
        /// apart do not overlap.
        /// </summary>
        private Label Add(string name, string text, int x, int y, int width)
        {
            Label label = new Label();
            label.Name = name;
            label.Text = text;
            label.Location = new Point(x, y);
            label.Size = new Size(width, 16);
            Controls.Add(label);
            return label;
        }

        private Label Value(string name, int y)
        {
            Label label = Add(name, "", 460, y, 100);
            label.TextAlign = ContentAlignment.TopRight;
            return label;
        }

        /// <summary>
        /// The list columns are 62 pixels except Beskrivelse at 180, giving 7 × 62 + 180 = 614
        /// inside the 620-pixel list; the buttons end at y 597, within the 610-pixel height.
        /// </summary>
        private void InitializeComponent()
        {
            SuspendLayout();
            BackColor = Color.White;

            labelClinicName = Add("labelClinicName", "", 400, 8, 220);
            labelClinicAdd = Add("labelClinicAdd", "", 400, 26, 220);
            labelClinicPost = Add("labelClinicPost", "", 400, 44, 220);
            labelClinicPhone = Add("labelClinicPhone", "", 400, 62, 220);
            labelClinicEmail = Add("labelClinicEmail", "", 400, 80, 220);

            labelName = Add("labelName", "", 8, 8, 300);
            labelAddress = Add("labelAddress", "", 8, 26, 300);
            labelPost = Add("labelPost", "", 8, 44, 300);
            labelCpr = Add("labelCpr", "", 8, 62, 300);
            labelDate = Add("labelDate", "", 8, 80, 300);

            labelInvNumCap = Add("labelInvNumCap", "Fakturanummer", 8, 110, 110);
            labelInvNum = Add("labelInvNum", "", 120, 110, 110);
            labelInvDateCap = Add("labelInvDateCap", "Fakturadato", 8, 128, 110);
            labelInvDate = Add("labelInvDate", "", 120, 128, 110);
            Add("labelFakNumLabCap", "Laboratorie faktura", 8, 146, 110);
            labelFakNumLab = Add("labelFakNumLab", "", 120, 146, 110);
            Add("labelTrmtStartCap", "Behandling start", 240, 110, 110);
            labelTrmtStart = Add("labelTrmtStart", "", 352, 110, 90);
            Add("labelTrmtEndCap", "Behandling slut", 240, 128, 110);
            labelTrmtEnd = Add("labelTrmtEnd", "", 352, 128, 90);
            Add("labelTrmtProvCap", "Behandler", 240, 146, 110);
            labelTrmtProv = Add("labelTrmtProv", "", 352, 146, 150);
            Add("labelLastRDUCap", "Sidste RDU", 450, 110, 90);
            labelLastRDU = Add("labelLastRDU", "", 540, 110, 90);
            Add("labelElderPlanCap", "Ældreplan", 450, 128, 90);
            labelElderPlan = Add("labelElderPlan", "", 540, 128, 90);
            Add("labelPercCap", "Tilskud %", 450, 146, 90);
            labelPerc = Add("labelPerc", "", 540, 146, 90);
            Add("labelDanmarkGrpCap", "Danmark gruppe", 450, 164, 90);
            labelDanmarkGrp = Add("labelDanmarkGrp", "", 540, 164, 90);
            labelRateAnswer = Add("labelRateAnswer", "", 8, 164, 230);
            labelStatic = Add("labelStatic", "", 240, 164, 200);

            listView = new ListView();
            listView.Name = "listView";
            listView.View = View.Details;
            listView.Location = new Point(8, 188);
            listView.Size = new Size(620, 180);
            foreach (string column in new string[] { "Kode", "Antal", "Beskrivelse", "Tand", "Forv. tilskud", "Pt. andel", "S.S. andel", "Danmark" })
            {
                listView.Columns.Add(column, column == "Beskrivelse" ? 180 : 62);
            }
            Controls.Add(listView);

            Add("labelSumCap", "I alt", 300, 372, 60);
            labelSumCol1 = Add("labelSumCol1", "", 380, 372, 70);
            labelSumCol2 = Add("labelSumCol2", "", 460, 372, 70);
            labelSumCol3 = Add("labelSumCol3", "", 540, 372, 70);

            labelPatientExpenditureBeforeInvoiceDescription = Add("labelPatientExpenditureBeforeInvoiceDescription", "", 8, 396, 440);
            labelPatientExpenditureBeforeInvoiceAmount = Value("labelPatientExpenditureBeforeInvoiceAmount", 396);

            Add("labelVal1Cap", "Saldo tandkonto", 8, 420, 440);
            labelVal1 = Value("labelVal1", 420);
            labelDyn1 = Add("labelDyn1", "Patientandel med offentligt tilskud", 8, 438, 440);
            labelVal2 = Value("labelVal2", 438);
            labelDyn2 = Add("labelDyn2", "Patientandel uden offentligt tilskud", 8, 456, 440);
            labelVal3 = Value("labelVal3", 456);
            labelDyn5 = Add("labelDyn5", "Tilskud fra tandkonto", 8, 474, 440);
            labelVal4 = Value("labelVal4", 474);
            labelDyn3 = Add("labelDyn3", "Ny saldo tandkonto", 8, 492, 440);
            labelVal5 = Value("labelVal5", 492);
            Add("labelVal6Cap", "Tilskud fra tilskudskort", 8, 510, 440);
            labelVal6 = Value("labelVal6", 510);
            label32 = Add("label32", "I alt", 8, 528, 440);
            labelVal7 = Value("labelVal7", 528);
            Add("labelVal8Cap", "Forventet tilskud fra Danmark", 8, 546, 440);
            labelVal8 = Value("labelVal8", 546);

            buttonPrint = new PrireRel.Controls.Button();
            buttonPrint.Text = "&Udskriv";
            buttonPrint.Location = new Point(460, 574);
            buttonPrint.Size = new Size(80, 23);
            buttonCancel = new PrireRel.Controls.Button();
            buttonCancel.Text = "&Annuller";
            buttonCancel.Location = new Point(548, 574);
            buttonCancel.Size = new Size(80, 23);
            Controls.Add(buttonPrint);
            Controls.Add(buttonCancel);

            AutoScroll = true;
            Name = "ctrlPrintInvoice";
            Size = new Size(640, 610);
            ResumeLayout(false);
        }
    }
}
