/*
 * Modal dialog that RangedBookingUIP fills with the bookings it created, one row per booking
 * showing its start time and warnings. Rows are rendered by the nested ResultViewFormat, and
 * activating rows opens function M212 for each selected booking.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// Summary description for Result.
    /// </summary>
    public class Result : FormSuper
    {
        /// <summary>
        /// Internal so that RangedBookingUIP can call Populate on the list directly.
        /// </summary>
        internal PrireRel.Controls.ListView listView1;
        internal PrireRel.Controls.Button ButtonOk;
        private System.Windows.Forms.Panel panel1;
        private ColumnHeader columnHeaderDate;
        private ColumnHeader columnHeaderWarnings;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        private ColumnHeader columnHeader1;
        private ColumnHeader columnHeader2;

        public Result()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Must come after InitializeComponent, which sets ListViewFormat to null.
            listView1.ListViewFormat = new ResultViewFormat();

            Text = "Oprettede aftaler";

            // Clears the AcceptButton that InitializeComponent set to ButtonOk, so Enter is not
            // bound to the close button; the button still closes the form through its DialogResult
            // of OK.
            AcceptButton = null;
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

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.listView1 = new PrireRel.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderWarnings = new System.Windows.Forms.ColumnHeader();
            this.ButtonOk = new PrireRel.Controls.Button();
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // listView1
            // 
            this.listView1.AllowColumnToggling = false;
            this.listView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2});
            this.listView1.ConfigName = "";
            this.listView1.DataList = null;
            this.listView1.DefaultSortedColumnIndex = 0;
            this.listView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listView1.Font = new System.Drawing.Font("Verdana", 8F);
            this.listView1.FullRowSelect = true;
            this.listView1.GridLines = true;
            this.listView1.ListViewFormat = null;
            this.listView1.Location = new System.Drawing.Point(0, 0);
            this.listView1.Name = "listView1";
            this.listView1.SelectedDataObject = null;
            this.listView1.Size = new System.Drawing.Size(486, 248);
            this.listView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listView1.StatusMessageHandler = null;
            this.listView1.TabIndex = 0;
            this.listView1.UseColoredList = false;
            this.listView1.View = System.Windows.Forms.View.Details;
            this.listView1.ItemActivate += new System.EventHandler(this.listView1_ItemActivate);
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Dato";
            this.columnHeader1.Width = 169;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Advarsler";
            this.columnHeader2.Width = 313;
            // 
            // ButtonOk
            // 
            this.ButtonOk.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonOk.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.ButtonOk.Location = new System.Drawing.Point(400, 8);
            this.ButtonOk.Name = "ButtonOk";
            this.ButtonOk.Size = new System.Drawing.Size(80, 20);
            this.ButtonOk.TabIndex = 0;
            this.ButtonOk.Text = "&Luk";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.ButtonOk);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 248);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(486, 40);
            this.panel1.TabIndex = 0;
            // 
            // Result
            // 
            this.AcceptButton = this.ButtonOk;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
            this.ClientSize = new System.Drawing.Size(486, 288);
            this.Controls.Add(this.listView1);
            this.Controls.Add(this.panel1);
            this.Name = "Result";
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

       
        private void listView1_ItemActivate(object sender, EventArgs e)
        {
            // Each selected booking gets its own argument set under the key bookingObject and a
            // separate M212 launch, so selecting three rows launches the function three times.
            foreach (BookingObject bookingObject in listView1.SelectedObjects)
            {
                var args = new FunctionArguments();
                args.Add("bookingObject", bookingObject);
                var fe = new LaunchFunctionEventAgrs("M212", args);
                Statics.UIPLinker.LaunchUIP(fe);
            }
        }

        #region ResultViewFormat
        private class ResultViewFormat : ListViewFormat
        {

            public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
            {
                var b = (BookingObject)CLVI.Tag;

                var cells = new ArrayList();
                var sortingObjects = new ArrayList();

                // Cells are matched by header text, so renaming a column in the designer turns its
                // cells into a question mark.
                foreach (ColumnHeader ch in ColumnHeaders)
                {
                    switch (ch.Text)
                    {
                        case "Dato":
                            cells.Add(b.StartTime.ToString("dd-MM-yyyy HH:mm:ss"));
                            // The DateTime itself is the sort key, so rows sort chronologically
                            // rather than by the day-first display string.
                            sortingObjects.Add(b.StartTime);
                            break;
                        case "Advarsler":
                            cells.Add(b.Warnings);
                            sortingObjects.Add(b.Warnings);
                            break;

                        default:
                            cells.Add("?");
                            sortingObjects.Add("?");
                            break;
                    }
                }
                CLVI.Populate(cells, sortingObjects);
            }
        }

        #endregion
    }
}
