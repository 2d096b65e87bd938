/*
 * Dialog that gives every booking in a passed-in list the same dentist and chair. Choosing a
 * clinic reloads the dentist and chair combo boxes for that clinic. Both save buttons stay enabled
 * only while ValidateForm passes. Each save button runs UpdateBookings, which writes every booking
 * through BookingDataManager and returns the bookings whose clinic changed. Save-and-send then
 * passes those bookings to the notification sender. FormClosing blocks an OK close while the form
 * is invalid, because both save buttons carry DialogResult.OK.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General.Dentist;
using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Framework;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Booking
{
    public partial class FormMassBookingUpdate : Form
    {
        private readonly List<General.BookingObject> bookings;

        public FormMassBookingUpdate(List<General.BookingObject> bookings)
        {
            this.bookings = bookings;

            InitializeComponent();
            // The buttons can only be set after InitializeComponent has created them, and they
            // start disabled because nothing is selected yet.
            UpdateButtons();
        }

        private void ClinicChanged(object sender, PrireRel.CybeTor.Controls.ClinicChangedEventArgs args)
        {
            LoadDentists();
            LoadChairs();
        }

        private void LoadDentists()
        {
            // The selection is cleared first, so a dentist from the previous clinic cannot stay
            // selected.
            ComboBoxDentist.SelectedItem = null;

            // Only active dentists are listed, and the list is narrowed to the chosen clinic when
            // one is set.
            var filter = new DataFilterList();
            if (ControlClinicSelector1.Clinic != null)
            {
                filter.Add(new DentistClinicFilter(ControlClinicSelector1.Clinic.ClinicId));
            }

            filter.Add(new SingleFieldFilter("isActive", true));

            List<DentistObject> dentists = DataManagerFactory.DentistDataManager.GetDataList(filter).ToList<DentistObject>();
            DataManagerFactory.DentistDataManager.Populate(ComboBoxDentist, dentists, "Name");
        }

        private void LoadChairs()
        {
            ComboBoxChair.SelectedItem = null;

            // With no clinic chosen, every chair is listed; otherwise only that clinic's chairs
            // are listed.
            var chairDataList = 
                (ControlClinicSelector1.Clinic == null) ? 
                    DataManagerFactory.ChairDataManager.GetDataList() : 
                    DataManagerFactory.ChairDataManager.GetDataList(new SingleFieldFilter("clinicId", ControlClinicSelector1.Clinic.ClinicId));
            DataManagerFactory.ChairDataManager.Populate(ComboBoxChair, chairDataList, "Name");
        }           

        private bool ValidateForm()
        {
            // A clinic, a chair and a dentist are all required, and a value of "-1" counts as no
            // selection.
            return ControlClinicSelector1.ClinicSelected &&
                   ComboBoxChair.SelectedValue != null && ComboBoxChair.SelectedValue.ToString() != "-1" &&
                   ComboBoxDentist.SelectedValue != null && ComboBoxDentist.SelectedValue.ToString() != "-1";
        }

        private void ButtonOk_Click(object sender, EventArgs e)
        {
            UpdateBookings();
        }

        private void ButtonOkSend_Click(object sender, EventArgs e)
        {
            var updatedBookings = UpdateBookings().ToArray();
            // Notifications go out only when at least one booking moved to a different clinic.
            if (updatedBookings.Any())
            {
                Statics.BookingHelperVB.SendNotifications(updatedBookings);
            }
        }

        private IEnumerable<BookingObject> UpdateBookings()
        {
            var bookingsChangedClinic = new List<BookingObject>();
            if (ValidateForm() == false)
            {
                // An invalid form updates nothing and returns an empty list.
                return bookingsChangedClinic;
            }

            foreach (var booking in bookings)
            {
                // The clinic is read before ChairIds is replaced, because it is found through the
                // booking's chair. The nullable's Value throws if no clinic can be resolved.
                var oldClinicId = booking.GetClinicId(DataManagerFactory.ChairDataManager).Value;

                booking.PrimaryDentistId = int.Parse(ComboBoxDentist.SelectedValue.ToString());
                // The other-dentist list is replaced by a single entry, the new primary dentist.
                booking.OtherDentistIds = new List<int> { booking.PrimaryDentistId };

                booking.ChairIds = new List<int> { int.Parse(ComboBoxChair.SelectedValue.ToString()) };

                var updatedBooking = DataManagerFactory.BookingDataManager.Update(booking) as BookingObject;
                var newClinicId = booking.GetClinicId(DataManagerFactory.ChairDataManager).Value;

                // Example: a booking moved from a chair in clinic 3 to a chair in clinic 5 is
                // returned. One kept in clinic 3 is still saved, but it is not returned.
                if (updatedBooking != null && oldClinicId != newClinicId)
                {
                    bookingsChangedClinic.Add(updatedBooking);
                }
            }
            return bookingsChangedClinic;
        }

        private void FormMassBookingUpdate_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Stops the dialog from closing with OK while the form is invalid; Cancel still closes
            // it.
            if (DialogResult == DialogResult.OK && ValidateForm() == false)
            {
                e.Cancel = true;
            }
        }

        private void ComboBoxDentist_SelectedValueChanged(object sender, EventArgs e)
        {
            UpdateButtons();
        }

        private void ComboBoxChair_SelectedValueChanged(object sender, EventArgs e)
        {
            UpdateButtons();
        }

        private void UpdateButtons()
        {
            // Both save buttons share one enabled state, which follows ValidateForm.
            if(ValidateForm() == false)
            {
                ButtonOk.Enabled = false;
                ButtonOkSend.Enabled = false;
                return;
            }

            ButtonOk.Enabled = true;
            ButtonOkSend.Enabled = true;
        }
    }
}
namespace PrireRel.CybeTor.Booking
{
    partial class FormMassBookingUpdate : Form
    {
        /// <summary>
        /// Holds designer-created components, which are disposed only when disposing is true.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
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
            this.Ressourcer = new PrireRel.Controls.GroupBox();
            this.ButtonOkSend = new PrireRel.Controls.Button();
            this.ButtonCancel = new PrireRel.Controls.Button();
            this.ButtonOk = new PrireRel.Controls.Button();
            this.ControlClinicSelector1 = new PrireRel.CybeTor.Controls.ClinicSelector();
            this.Label4 = new PrireRel.Controls.Label();
            this.ComboBoxChair = new PrireRel.Controls.ComboBox();
            this.ComboBoxDentist = new PrireRel.Controls.ComboBox();
            this.Label16 = new PrireRel.Controls.Label();
            this.Label15 = new PrireRel.Controls.Label();
            this.Label20 = new System.Windows.Forms.Label();
            this.Ressourcer.SuspendLayout();
            this.SuspendLayout();
            // 
            // Ressourcer
            // 
            this.Ressourcer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.Ressourcer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Ressourcer.Controls.Add(this.ButtonOkSend);
            this.Ressourcer.Controls.Add(this.ButtonCancel);
            this.Ressourcer.Controls.Add(this.ButtonOk);
            this.Ressourcer.Controls.Add(this.ControlClinicSelector1);
            this.Ressourcer.Controls.Add(this.Label4);
            this.Ressourcer.Controls.Add(this.ComboBoxChair);
            this.Ressourcer.Controls.Add(this.ComboBoxDentist);
            this.Ressourcer.Controls.Add(this.Label16);
            this.Ressourcer.Controls.Add(this.Label15);
            this.Ressourcer.Location = new System.Drawing.Point(2, 24);
            this.Ressourcer.Name = "Ressourcer";
            this.Ressourcer.Size = new System.Drawing.Size(579, 152);
            this.Ressourcer.TabIndex = 92;
            this.Ressourcer.TabStop = false;
            this.Ressourcer.Text = "&Ressourcer";
            // 
            // ButtonOkSend
            // 
            this.ButtonOkSend.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonOkSend.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonOkSend.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.ButtonOkSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.ButtonOkSend.Location = new System.Drawing.Point(269, 123);
            this.ButtonOkSend.Name = "ButtonOkSend";
            this.ButtonOkSend.Size = new System.Drawing.Size(120, 20);
            this.ButtonOkSend.TabIndex = 86;
            this.ButtonOkSend.Text = "Gem og Udsen&d";
            this.ButtonOkSend.UseVisualStyleBackColor = false;
            this.ButtonOkSend.Click += new System.EventHandler(this.ButtonOkSend_Click);
            // 
            // ButtonCancel
            // 
            this.ButtonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.ButtonCancel.Location = new System.Drawing.Point(485, 123);
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.Size = new System.Drawing.Size(80, 20);
            this.ButtonCancel.TabIndex = 85;
            this.ButtonCancel.Text = "&Annuller";
            this.ButtonCancel.UseVisualStyleBackColor = false;
            // 
            // ButtonOk
            // 
            this.ButtonOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonOk.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.ButtonOk.Location = new System.Drawing.Point(397, 123);
            this.ButtonOk.Name = "ButtonOk";
            this.ButtonOk.Size = new System.Drawing.Size(80, 20);
            this.ButtonOk.TabIndex = 84;
            this.ButtonOk.Text = "&Gem";
            this.ButtonOk.UseVisualStyleBackColor = false;
            this.ButtonOk.Click += new System.EventHandler(this.ButtonOk_Click);
            // 
            // ControlClinicSelector1
            // 
            this.ControlClinicSelector1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ControlClinicSelector1.Clinic = null;
            this.ControlClinicSelector1.ClinicId = ((int?)(null));
            this.ControlClinicSelector1.Location = new System.Drawing.Point(82, 32);
            this.ControlClinicSelector1.Name = "ControlClinicSelector1";
            this.ControlClinicSelector1.Size = new System.Drawing.Size(483, 26);
            this.ControlClinicSelector1.TabIndex = 5;
            this.ControlClinicSelector1.ClinicChanged += new PrireRel.CybeTor.Controls.ClinicSelector.ClinicChangedEventHandler(this.ClinicChanged);
            // 
            // Label4
            // 
            this.Label4.BackColor = System.Drawing.Color.Transparent;
            this.Label4.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label4.Location = new System.Drawing.Point(26, 31);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(48, 20);
            this.Label4.TabIndex = 4;
            this.Label4.Text = "&Klinik";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // ComboBoxChair
            // 
            this.ComboBoxChair.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxChair.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxChair.Font = new System.Drawing.Font("Verdana", 8F);
            this.ComboBoxChair.Location = new System.Drawing.Point(82, 86);
            this.ComboBoxChair.MaxDropDownItems = 25;
            this.ComboBoxChair.Name = "ComboBoxChair";
            this.ComboBoxChair.Size = new System.Drawing.Size(451, 21);
            this.ComboBoxChair.TabIndex = 10;
            this.ComboBoxChair.SelectedValueChanged += new System.EventHandler(this.ComboBoxChair_SelectedValueChanged);
            // 
            // ComboBoxDentist
            // 
            this.ComboBoxDentist.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxDentist.Font = new System.Drawing.Font("Verdana", 8F);
            this.ComboBoxDentist.Location = new System.Drawing.Point(82, 59);
            this.ComboBoxDentist.MaxDropDownItems = 25;
            this.ComboBoxDentist.Name = "ComboBoxDentist";
            this.ComboBoxDentist.Size = new System.Drawing.Size(451, 21);
            this.ComboBoxDentist.TabIndex = 7;
            this.ComboBoxDentist.SelectedValueChanged += new System.EventHandler(this.ComboBoxDentist_SelectedValueChanged);
            // 
            // Label16
            // 
            this.Label16.BackColor = System.Drawing.Color.Transparent;
            this.Label16.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label16.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label16.Location = new System.Drawing.Point(34, 88);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(40, 17);
            this.Label16.TabIndex = 9;
            this.Label16.Text = "Stol";
            this.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // Label15
            // 
            this.Label15.BackColor = System.Drawing.Color.Transparent;
            this.Label15.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label15.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label15.Location = new System.Drawing.Point(10, 61);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(64, 17);
            this.Label15.TabIndex = 6;
            this.Label15.Text = "Behandler";
            this.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // Label20
            // 
            this.Label20.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.Label20.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.Label20.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label20.ForeColor = System.Drawing.Color.White;
            this.Label20.Location = new System.Drawing.Point(-1, 0);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(582, 24);
            this.Label20.TabIndex = 91;
            this.Label20.Text = "    AFTALE DETALJER";
            this.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // FormMassBookingUpdate
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(579, 177);
            this.Controls.Add(this.Ressourcer);
            this.Controls.Add(this.Label20);
            this.Name = "FormMassBookingUpdate";
            this.Text = "AFTALE DETALJER";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormMassBookingUpdate_FormClosing);
            this.Ressourcer.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        internal PrireRel.Controls.GroupBox Ressourcer;
        internal PrireRel.Controls.Button ButtonOkSend;
        internal PrireRel.Controls.Button ButtonCancel;
        internal PrireRel.Controls.Button ButtonOk;
        /// <summary>
        /// Its ClinicChanged event reloads both the dentist and the chair lists.
        /// </summary>
        internal PrireRel.CybeTor.Controls.ClinicSelector ControlClinicSelector1;
        internal PrireRel.Controls.Label Label4;
        internal PrireRel.Controls.ComboBox ComboBoxChair;
        internal PrireRel.Controls.ComboBox ComboBoxDentist;
        internal PrireRel.Controls.Label Label16;
        internal PrireRel.Controls.Label Label15;
        internal System.Windows.Forms.Label Label20;
    }
}
