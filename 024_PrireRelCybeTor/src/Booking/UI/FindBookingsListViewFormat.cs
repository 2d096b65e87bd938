/*
 * Fills one list view row from the BookingObject stored in the item's Tag, producing one display
 * text and one value object for each column header, in header order. The constructor loads five
 * lookup lists once, and Populate uses them to turn the booking's ids into descriptions, initials
 * and names, while keyword texts are fetched per cell. Which value a column gets is chosen by its
 * lowercased header text, and unknown headers get "?". Lookups that miss are logged and usually
 * shown as "?", and after the row is filled its text colour is set from the status and then
 * overridden for emergencies.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.Framework;

using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Data;

using System.Drawing;
using System.Reflection;
using log4net;
using BookingObject = PrireRel.CybeTor.Booking.DL.BookingObject;

namespace PrireRel.CybeTor.Booking.UI
{
    /// <summary>
    /// Handles displaying of booking information in a list view row.
    /// </summary>
    public class FindBookingsListViewFormat : ListViewFormat
    {
        #region private members

        /// <summary>
        /// Lookup lists that Populate searches with the id's ToString() as the key, e.g. dentist id
        /// 7 is looked up as "7".
        /// </summary>
        private DataList dentists;
        private DataList clinics;
        private DataList chairs;
        private DataList institutions;
        private DataList bookingTypes;

        // log4net logger
        private static readonly ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #endregion private members

        /// <summary>
        /// For internal use
        /// </summary>
        internal FindBookingsListViewFormat()
        {
            // Loading the lists here means Populate does not call these data managers for every
            // row; only the keyword lookups in the status columns are made per cell.
            dentists = DataManagerFactory.DentistDataManager.GetDataList();
            clinics = DataManagerFactory.ClinicDataManager.GetDataList();
            institutions = DataManagerFactory.InstitutionDataManager.GetDataList();
            bookingTypes = DataManagerFactory.BookingTypeDataManager.GetDataList();
            chairs = DataManagerFactory.ChairDataManager.GetDataList();
       }

        /// <summary>
        /// Populates a found booking into a list view item
        /// </summary>
        /// <param name="CLVI">The list view item</param>
		public override void Populate(CleverListViewItem CLVI)
		{
            // The Tag must hold a BookingObject: any other type makes the cast throw, and a null
            // Tag fails at the first property read.
            BookingObject b = (BookingObject)CLVI.Tag;
            // texts and objects stay parallel: every case below adds exactly one entry to each, so
            // index i in both lists belongs to the i-th column header.
            List<string> texts = new List<string>();
            List<object> objects = new List<object>();

            foreach (ColumnHeader Header in ColumnHeaders)
            {
                // Lowercasing makes the header match case-insensitive, which only works because
                // every case label is written in lowercase.
                string headerText = Header.Text.ToLower();
                switch (headerText)
                {
                    case "starttid":
                        // The text is formatted as day-month-year with a 24-hour time, while the
                        // object keeps the raw DateTime.
                        texts.Add(b.StartTime.ToString("dd-MM-yyyy HH:mm"));
                        objects.Add(b.StartTime);
                        break;
                    case "varighed":
                        // Duration is whole TotalMinutes as a double, e.g. 09:00 to 09:45:30 gives
                        // 45.5, so a booking not on minute boundaries shows a fraction.
                        TimeSpan duration = b.EndTime.Subtract(b.StartTime);
                        texts.Add(duration.TotalMinutes.ToString());
                        objects.Add(duration.TotalMinutes);
                        break;
                    case "aftaletype":
                        string bookingType = "?";
                        // A booking type missing from the list is logged and shown as "?" instead
                        // of throwing.
                        if (bookingTypes.ContainsDataObjectWithKey(b.BookingTypeId.ToString()))
                        {
                            bookingType = ((BookingTypeObject)
                                bookingTypes.GetDataObjectByKey(b.BookingTypeId.ToString())).Description;
                        }
                        else
                        {
                            log.ErrorFormat("BookingTypeId {0} not found for booking with Id {1}.", b.BookingTypeId, b.BookingId);
                        }
                        texts.Add(bookingType);
                        objects.Add(bookingType);
                        break;
                    case "cpr":
                        // The CPR text is shown only when the booking has a patient id; bookings
                        // without a patient get an empty cell.
                        if (b.PatientId != null)
                        {
                            texts.Add(Formatter.MassageCPRString(b.PatientCpr));
                            objects.Add(Formatter.MassageCPRString(b.PatientCpr));
                        }
                        else
                        {
                            texts.Add("");
                            objects.Add("");
                        }
                        break;
                    case "navn":
                        if (b.PatientId != null)
                        {
                            texts.Add(b.PatientName);
                            objects.Add(b.PatientName);
                        }
                        else
                        {
                            texts.Add("");
                            objects.Add("");
                        }
                        break;
                    case "status":
                        string bookingStatusText = "?";
                        try
                        {
                            // Any exception from the keyword lookup or its item text is swallowed
                            // and logged, leaving "?" in the cell.
                            bookingStatusText = DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus").GetItemText(b.Status.ToString());
                        }
                        catch
                        {
                            log.ErrorFormat("BookingStatusId {0} not found for booking with id {1}.", b.Status, b.BookingId);
                        }
                        texts.Add(bookingStatusText);
                        objects.Add(bookingStatusText);
                        break;
                    case "tekst":
                        // Only Environment.NewLine sequences become spaces so multi-line text fits
                        // on one row; on Windows a lone "\n" is not replaced.
                        texts.Add(b.BookingText.Replace(System.Environment.NewLine, " "));
                        objects.Add(b.BookingText.Replace(System.Environment.NewLine, " "));
                        break;
                    case "skole":
                        string institution = "?";
                        // Three outcomes: no institution id gives an empty cell, an id missing
                        // from the list gives "?" and a log entry, and a found institution gives
                        // its short or full name.
                        if (b.InstitutionId != null)
                        {
                            if (institutions.ContainsDataObjectWithKey(b.InstitutionId.ToString()))
                            {
                                InstitutionObject obj = (InstitutionObject)institutions.GetDataObjectByKey(b.InstitutionId.ToString());
                                // The short name is used only if it is non-empty and not just the
                                // id as text, e.g. institution 12 with ShortName "12" falls back
                                // to Name.
                                if (!obj.ShortName.Equals("") && !obj.ShortName.Equals(obj.InstitutionId.ToString()))
                                {
                                    institution = obj.ShortName;
                                }
                                else
                                {
                                    institution = obj.Name;
                                }
                            }
                            else
                            {
                                log.ErrorFormat("InstitutionId {0} not found for booking with id {1}.", b.InstitutionId, b.BookingId);
                            }
                        }
                        else
                        {
                            institution = "";
                        }
                        texts.Add(institution);
                        objects.Add(institution);
                        break;
                    case "klasse":
                        texts.Add(b.schoolClass);
                        objects.Add(b.schoolClass);
                        break;
                    case "patientstatus":
                        // Unlike the status column, this defaults to empty, so both a missing
                        // patient status and a failed keyword lookup leave the cell blank.
                        string patientStatus = "";
                        if (b.PatientStatus != null)
                        {
                            try
                            {
                                patientStatus = DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus").GetItemText(b.PatientStatus.ToString());
                            }
                            catch
                            {
                                log.ErrorFormat("PatientStatusId {0} not found for booking with id {1}.", b.PatientStatus, b.BookingId);
                            }
                        }
                        texts.Add(patientStatus);
                        objects.Add(patientStatus);
                        break;
                    case "ændret":
                        // When there is no modification time the text is empty but the object is
                        // DateTime.MinValue, so this column's object is a DateTime on every row.
                        if (b.LastModifiedDateTime != null)
                        {
                            texts.Add(((DateTime)b.LastModifiedDateTime).ToString("dd-MM-yyyy HH:mm"));
                            objects.Add(b.LastModifiedDateTime);
                        }
                        else
                        {
                            texts.Add("");
                            objects.Add(DateTime.MinValue);
                        }
                        break;                    
                    case "beh.":
                        string dentistInitials = "?";
                        // The cell shows the primary dentist's initials; an id missing from the
                        // dentist list is logged and shown as "?".
                        if (dentists.ContainsDataObjectWithKey(b.PrimaryDentistId.ToString()))
						{
							dentistInitials = ((DentistObject)dentists.GetDataObjectByKey(b.PrimaryDentistId.ToString())).Initials;
						}
						else
						{
							log.ErrorFormat("PrimaryDentistId {0} not found for booking with id {1}.", b.PrimaryDentistId, b.BookingId);
						}
                        texts.Add(dentistInitials);
                        objects.Add(dentistInitials);
                        break;
                    case "klinik":
                        string clinicName = "?";
                        // The clinic is found in two steps through the first chair only: chair id
                        // to chair, then the chair's ClinicId to clinic. No chairs gives an empty
                        // cell; a missing chair or clinic gives "?" and a log entry.
                        if (b.ChairIds != null && b.ChairIds.Count > 0)
                        {
                            int chairId = b.ChairIds[0];

                            if (chairs.ContainsDataObjectWithKey(chairId.ToString()))
                            {
                                ChairObject chair = (ChairObject)chairs.GetDataObjectByKey(chairId.ToString());

                                if (clinics.ContainsDataObjectWithKey(chair.ClinicId.ToString()))
                                {
                                    ClinicObject clinic = (ClinicObject)clinics.GetDataObjectByKey(chair.ClinicId.ToString());
                                    // A non-empty short name is preferred, otherwise the full
                                    // clinic name is shown.
                                    if (!clinic.ShortName.Equals(""))
                                    {
                                        clinicName = clinic.ShortName;
                                    }
                                    else
                                    {
                                        clinicName = clinic.Name;
                                    }
                                }
                                else
                                {
                                    log.ErrorFormat("ClinicId {0} not found for ChairId {1} on booking with id {2}.", chair.ClinicId, b.ChairIds[0], b.BookingId);
                                }
                            }
                            else
                            {
                                log.ErrorFormat("ChairId {0} not found for booking with id {1}.", b.ChairIds[0], b.BookingId);
                            }
                        }
                        else
                        {
                            clinicName = "";
                        }
                        texts.Add(clinicName);
                        objects.Add(clinicName);
                        break;
                    case "besked udsendt":
                        // The two notification columns show "X" when the flag is set and an empty
                        // cell otherwise.
                        if (b.AnyNotificationsSent)
                        {
                            texts.Add("X");
                            objects.Add("X");
                        }
                        else
                        {
                            texts.Add("");
                            objects.Add("");
                        }
                        break;
                    case "besked i kø":
                        if (b.AnyNotificationsPending)
                        {
                            texts.Add("X");
                            objects.Add("X");
                        }
                        else
                        {
                            texts.Add("");
                            objects.Add("");
                        }
                        break;
                    // A header with no matching case still adds "?" to both lists so the columns
                    // stay aligned.
                    default:
                        texts.Add("?");
                        objects.Add("?");
                        break;
                }
            }

			// Both lists are passed to the item together, one entry per column in header order.
			CLVI.Populate(texts, objects);

			// Text colour by status: below 500 is black, 500 to 599 is green and anything higher
			// is grey, e.g. Status 550 gives green and 600 gives grey.
			if (b.Status < 500)
			{
				CLVI.ForeColor = Color.FromArgb(255, 0, 0, 0);
			}
			else if (b.Status >= 500 && b.Status <= 599)
			{
				CLVI.ForeColor = Color.FromArgb(255, 0, 200, 0);
			}
			else
			{
				CLVI.ForeColor = Color.FromArgb(255, 127, 127, 127);
			}

			// This check comes after the status colour so that an emergency booking is red
			// whatever its status; moving it earlier would let the status colour overwrite the
			// red.
			if (b.Emergency)
			{
				CLVI.ForeColor = Color.FromArgb(255, 200, 0, 0);
			}
		}
    }
}
