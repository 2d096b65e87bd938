/*
 * Runs the function that creates a series of bookings for one patient. startFunction must receive
 * the patient under the key PatientObject; it builds the RangedBooking form, binds the type,
 * chair, dentist and status lists and applies defaults. On OK, one booking is built per requested
 * repetition and each is sent to the booking data manager separately. The user is warned if fewer
 * came back than were sent, and the created bookings are shown in the Result dialog before
 * completion is reported and the form closes. Cancel reports a canceled completion instead.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.Data;
using static PrireRel.Framework.Statics;
using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Booking.UI
{
    public class RangedBookingUIP : BlankContextUIPBase
    {
        private global::PrireRel.CybeTor.Booking.UI.RangedBooking _rangedBooking;
        private PatientObject _patientObject;
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public RangedBookingUIP()
        {
            FunctionID = "M4201";
            FunctionName = "Opret aftale forløb";

        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            if (args == null)
            {
                throw new Exception(FunctionID + " needs args to run");
            }

            if (!args.Contains("PatientObject"))
            {
                throw new Exception(FunctionID + " needs a patient object to run");
            }

            // The as cast leaves _patientObject null when the stored value is not a PatientObject;
            // the key check above only proves that the key exists.
            _patientObject = args["PatientObject"] as PatientObject;

            _rangedBooking = new RangedBooking();
            MainControl = _rangedBooking;

            _rangedBooking.RequestClose += c_RequestClose;

            _rangedBooking.comboBoxBookingTypes.Bind(DataManagerFactory.BookingTypeDataManager.GetDataList(), "Description");
            _rangedBooking.comboBoxChair.Bind(DataManagerFactory.ChairDataManager.GetDataList(), "Name");
            _rangedBooking.comboBoxDentist.Bind(DataManagerFactory.DentistDataManager.GetDataList(), "Name");
            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", _rangedBooking.comboBoxBookingStatus);
            // Preselects the logged-in user as dentist; any exception, such as when no user is
            // set, is swallowed and the combo keeps its prior selection.
            try
            {
                _rangedBooking.comboBoxDentist.SelectedValue = global::PrireRel.Framework.Statics.TMCUser.UserId.ToString();
            }
            catch
            {
                // no user set
            }

            _rangedBooking.ButtonOk.Click += ButtonOk_Click;
            _rangedBooking.ButtonCancel.Click += ButtonCancel_Click;

            //set time to next 5 min.
            _rangedBooking.dateTimePickerStartDate.Value = DateTime.Now;
            _rangedBooking.dateTimePickerStartTime.Value = DateTime.Now;
            // Rounds up to the next multiple of five minutes: 10:07 adds 3 to give 10:10, while an
            // exact 10:05 still adds 5 to give 10:10.
            _rangedBooking.dateTimePickerStartTime.Value =
                _rangedBooking.dateTimePickerStartTime.Value.AddMinutes(
                    5 - (_rangedBooking.dateTimePickerStartTime.Value.Minute % 5));

            // set defaults.

            if (BookingHelper.UseDefaultBookingType)
                try
                {
                    _rangedBooking.comboBoxBookingTypes.SelectedValue = BookingHelper.DefaultBookingType.ToString();
                }
                catch
                {
                }

            if (BookingHelper.UseDefaultBookingStatus)
                try
                {
                    _rangedBooking.comboBoxBookingStatus.SelectedValue = BookingHelper.DefaultBookingStatus.ToString();
                }
                catch
                {
                }
        }

        private void c_RequestClose(object sender, EventArgs e)
        {
            Close();
        }

        public override void startFunction()
        {
            base.startFunction();
            startFunction(null);
        }

        private void ButtonOk_Click(object sender, EventArgs e)
        {
            // int.Parse throws on empty or non-numeric text; zero or a negative amount skips the
            // loop, creates nothing and still shows an empty Result dialog.
            var numBookings = int.Parse(_rangedBooking.textBoxAmount.Text);

            log.Debug("preparing to create " + numBookings + " bookings...");

            var bookings = new ArrayList();

            for (var i = 0; i < numBookings; i++)
            {
                var bookingObject = new BookingObject();

                // The date comes from the date picker and the clock time from the time picker,
                // with seconds forced to zero.
                bookingObject.StartTime =
                    new DateTime(
                        _rangedBooking.dateTimePickerStartDate.Value.Year,
                        _rangedBooking.dateTimePickerStartDate.Value.Month,
                        _rangedBooking.dateTimePickerStartDate.Value.Day,
                        _rangedBooking.dateTimePickerStartTime.Value.Hour,
                        _rangedBooking.dateTimePickerStartTime.Value.Minute,
                        0);
                // Each repetition i is shifted by i × 7 × weekOffset days; with an offset of 2,
                // the fourth booking (i = 3) lands 42 days after the first.
                bookingObject.StartTime = bookingObject.StartTime.AddDays(i*(7*int.Parse(_rangedBooking.textBoxWeekOffset.Text)));

                // Duration is whole minutes parsed from text, so 45 gives an end time 45 minutes
                // after the start.
                bookingObject.EndTime = bookingObject.StartTime.AddMinutes(int.Parse(_rangedBooking.textBoxDuration.Text));

                // The dentist is optional, but chair, type and status are parsed unconditionally,
                // so an empty selection in any of them throws before any booking is sent.
                if (_rangedBooking.comboBoxDentist.SelectedValue != null &&
                    _rangedBooking.comboBoxDentist.SelectedValue.ToString() != "")
                {
                    bookingObject.PrimaryDentistId = int.Parse(_rangedBooking.comboBoxDentist.SelectedValue.ToString());
                }

                bookingObject.ChairIds = new List<int> {
                    int.Parse(_rangedBooking.comboBoxChair.SelectedValue.ToString())
                };
                bookingObject.BookingTypeId =
                    int.Parse(_rangedBooking.comboBoxBookingTypes.SelectedValue.ToString());
                bookingObject.Status =
                    int.Parse(_rangedBooking.comboBoxBookingStatus.SelectedValue.ToString());
                bookingObject.PatientId = _patientObject.EntityId;

                bookings.Add(bookingObject);
            }

            // create the bookings:

            var bookingsCreated = new ArrayList();

            log.Debug("contacting server to create : " + bookings.Count + " bookings...");

            // Bookings are created one call at a time; a null result, or one of another type, is
            // left out of bookingsCreated, and earlier successes are not undone.
            foreach (BookingObject booking in bookings)
            {

                var bookingObject =
                    DataManagerFactory.BookingDataManager.Create(booking) as BookingObject;
                if (null != bookingObject)
                {
                    bookingsCreated.Add(bookingObject);
                }
            }
            log.Debug("server created : " + bookingsCreated.Count + " bookings...");
            // Only counts are compared, so the warning does not say which dates failed; the Result
            // list shows just the successes.
            if (bookingsCreated.Count != bookings.Count)
            {
                // al bookinger blev der vel nok ikke oprettet...
                MessageBox.Show(_rangedBooking, "Ikke alle aftaler blev oprettet.", "Multi aftaler",
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }

            var result = new Result();

            result.listView1.Populate(bookingsCreated);
            // ShowDialog blocks until the user closes the list, so completion is reported only
            // afterwards.
            result.ShowDialog(_rangedBooking);

            log.Debug("closing down...");
            var args = new FunctionCompleteEventArgs();
            // Completion is reported as Successful even when some bookings were not created.
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            OnFunctionCompletion(this, args);

            Close();
        }

        private void ButtonCancel_Click(object sender, EventArgs e)
        {
            var args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, args);

            Close();
        }

        public override void Dispose()
        {
            _rangedBooking.RequestClose -= c_RequestClose;
            base.Dispose();
        }
    }
}
