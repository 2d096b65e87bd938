/*
 * Lays out the overview as a search panel docked at the top, a totals strip docked at the bottom
 * and a details list filling the rest, with a context menu on the list whose status submenu holds
 * six items.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Invoice.UI.InvoiceOverview
{
    /// <summary>
    /// The view of the invoice overview (M0020): the search fields (CPR, invoice number, period,
    /// clinic, treatment provider, invoice and patient status), the invoice list with its context
    /// menu (open, create, print, copy, change status) and the five totals under the list.
    /// </summary>
    public class ctrlInvoiceOverview : UserControl
    {
        internal TextBox textBoxCpr;
        internal TextBox textBoxInvNr;
        internal DateTimePicker dateTimePickerFrom;
        internal DateTimePicker dateTimePickerTo;
        internal PrireRel.CybeTor.Controls.ClinicSelector controlClinicSelector;
        internal PrireRel.Controls.ComboBox comboBoxPriTreatProv;
        internal PrireRel.Controls.ComboBox comboBoxInvStatus;
        internal PrireRel.Controls.ComboBox comboBoxPatientStatus;
        internal PrireRel.Controls.Button buttonSearch;
        internal PrireRel.Controls.Button buttonResetSearch;
        internal PrireRel.Controls.ListView listViewInvoices;
        internal Label labelSum1;
        internal Label labelSum2;
        internal Label labelSum3;
        internal Label labelSum4;
        internal Label labelSum5;
        internal MenuItem menuItemOpenInvoice;
        internal MenuItem menuItemCreateInvoice;
        internal MenuItem menuItemPrintInvoice;
        internal MenuItem menuItemPrintList;
        internal MenuItem menuItemCopy;
        internal MenuItem menuItemChangeStatus;
        internal MenuItem menuItem100;
        internal MenuItem menuItem200;
        internal MenuItem menuItem300;
        internal MenuItem menuItem400;
        internal MenuItem menuItem500;
        internal MenuItem menuItem600;

        /// <summary>
        /// Headers of the list in display order, each added 80 pixels wide; sub-items of a row land
        /// under these by position, so a row's values must follow this order.
        /// </summary>
        private static readonly string[] Columns = { "Status", "Cpr+navn", "Pt. status", "Nr.", "Dato", "Øko D", "S.S.D", "DK.D", "Oprettet", "Pt. andel", "S.S. andel", "Helbredsk", "DK", "BK Tilskud", "Klinik", "Behandler" };

        public ctrlInvoiceOverview()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The caption takes 90 pixels and the field starts 2 pixels later at x + 92; for example
        /// the fields in the column at x 510 start at x 602.
        /// </summary>
        private void AddLabeled(System.Windows.Forms.Control parent, string text, System.Windows.Forms.Control field, int x, int y, int width)
        {
            Label label = new Label();
            label.Text = text;
            label.Location = new Point(x, y + 3);
            label.Size = new Size(90, 16);
            field.Location = new Point(x + 92, y);
            field.Width = width;
            parent.Controls.Add(label);
            parent.Controls.Add(field);
        }

        /// <summary>
        /// Fixed size with right alignment so amounts of different lengths end at the same edge.
        /// </summary>
        private static Label SumLabel(string name)
        {
            Label label = new Label();
            label.Name = name;
            label.AutoSize = false;
            label.Size = new Size(90, 18);
            label.TextAlign = ContentAlignment.MiddleRight;
            return label;
        }

        /// <summary>
        /// The totals loop puts each caption and value pair 180 pixels apart, for i = 2 the caption
        /// at x 364 and labelSum3 at x 444, with the value 2 pixels higher than its caption. The
        /// list is added before both panels so it fills the space they leave.
        /// </summary>
        private void InitializeComponent()
        {
            textBoxCpr = new TextBox();
            textBoxInvNr = new TextBox();
            dateTimePickerFrom = new DateTimePicker();
            dateTimePickerTo = new DateTimePicker();
            controlClinicSelector = new PrireRel.CybeTor.Controls.ClinicSelector();
            comboBoxPriTreatProv = new PrireRel.Controls.ComboBox();
            comboBoxInvStatus = new PrireRel.Controls.ComboBox();
            comboBoxPatientStatus = new PrireRel.Controls.ComboBox();
            buttonSearch = new PrireRel.Controls.Button();
            buttonResetSearch = new PrireRel.Controls.Button();
            listViewInvoices = new PrireRel.Controls.ListView();
            labelSum1 = SumLabel("labelSum1");
            labelSum2 = SumLabel("labelSum2");
            labelSum3 = SumLabel("labelSum3");
            labelSum4 = SumLabel("labelSum4");
            labelSum5 = SumLabel("labelSum5");
            menuItemOpenInvoice = new MenuItem("Åbn faktura");
            menuItemCreateInvoice = new MenuItem("Opret faktura");
            menuItemPrintInvoice = new MenuItem("Udskriv faktura");
            menuItemPrintList = new MenuItem("Udskriv liste");
            menuItemCopy = new MenuItem("Kopier faktura");
            menuItem100 = new MenuItem("Kladde");
            menuItem200 = new MenuItem("Forslag");
            menuItem300 = new MenuItem("Afsendt");
            menuItem400 = new MenuItem("Betalt");
            menuItem500 = new MenuItem("Slettet");
            menuItem600 = new MenuItem("Fortrudt");
            menuItemChangeStatus = new MenuItem("Skift status", new MenuItem[] { menuItem100, menuItem200, menuItem300, menuItem400, menuItem500, menuItem600 });

            Panel panelSearch = new Panel();
            Panel panelSums = new Panel();
            SuspendLayout();

            panelSearch.Dock = DockStyle.Top;
            panelSearch.Height = 84;
            AddLabeled(panelSearch, "CPR:", textBoxCpr, 4, 4, 110);
            AddLabeled(panelSearch, "Faktura nr.:", textBoxInvNr, 4, 30, 110);
            dateTimePickerFrom.Format = DateTimePickerFormat.Short;
            dateTimePickerTo.Format = DateTimePickerFormat.Short;
            AddLabeled(panelSearch, "Fra dato:", dateTimePickerFrom, 210, 4, 110);
            AddLabeled(panelSearch, "Til dato:", dateTimePickerTo, 210, 30, 110);
            AddLabeled(panelSearch, "Klinik:", controlClinicSelector, 210, 56, 200);
            comboBoxPriTreatProv.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxInvStatus.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxPatientStatus.DropDownStyle = ComboBoxStyle.DropDownList;
            AddLabeled(panelSearch, "Behandler:", comboBoxPriTreatProv, 510, 4, 160);
            AddLabeled(panelSearch, "Faktura status:", comboBoxInvStatus, 510, 30, 160);
            AddLabeled(panelSearch, "Pt. status:", comboBoxPatientStatus, 510, 56, 160);
            buttonSearch.Text = "&Søg";
            buttonSearch.Location = new Point(780, 4);
            buttonSearch.Size = new Size(80, 23);
            buttonResetSearch.Text = "&Nulstil";
            buttonResetSearch.Location = new Point(780, 30);
            buttonResetSearch.Size = new Size(80, 23);
            panelSearch.Controls.Add(buttonSearch);
            panelSearch.Controls.Add(buttonResetSearch);

            listViewInvoices.Dock = DockStyle.Fill;
            listViewInvoices.View = View.Details;
            listViewInvoices.FullRowSelect = true;
            listViewInvoices.HideSelection = false;
            listViewInvoices.Name = "listViewInvoices";
            foreach (string column in Columns)
            {
                listViewInvoices.Columns.Add(column, 80);
            }
            listViewInvoices.ContextMenu = new ContextMenu(new MenuItem[] { menuItemOpenInvoice, menuItemCreateInvoice, menuItemPrintInvoice, menuItemPrintList, menuItemCopy, menuItemChangeStatus });

            panelSums.Dock = DockStyle.Bottom;
            panelSums.Height = 24;
            string[] sumTexts = { "Total:", "S.S. andel:", "Helbredsk.:", "DK:", "BK tilskud:" };
            Label[] sums = { labelSum1, labelSum2, labelSum3, labelSum4, labelSum5 };
            for (int i = 0; i < sums.Length; i++)
            {
                Label text = new Label();
                text.Text = sumTexts[i];
                text.Location = new Point(4 + i * 180, 4);
                text.Size = new Size(80, 18);
                sums[i].Location = new Point(84 + i * 180, 2);
                panelSums.Controls.Add(text);
                panelSums.Controls.Add(sums[i]);
            }

            Controls.Add(listViewInvoices);
            Controls.Add(panelSums);
            Controls.Add(panelSearch);
            Name = "ctrlInvoiceOverview";
            Size = new Size(920, 500);
            ResumeLayout(false);
        }
    }
}
