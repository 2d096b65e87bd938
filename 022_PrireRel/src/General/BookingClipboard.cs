using System;
using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.Calendar.Interfaces;

namespace PrireRel.General
{
    /// <summary>
    /// The bookingclipboard inherits from clipboard and holds operations specifically for the bookingObjects.
    /// </summary>
    public class BookingClipboard : Clipboard
    {



        /// <summary>
        /// Booking-specific cut, copy and paste. Pasting creates new bookings through the data
        /// manager, and cut removes the originals.
        /// </summary>
        public BookingClipboard(DataManager DM)
            : base(DM)
        {
        }

        /// <summary>
        /// Each booking is pasted to start at DT while keeping its own duration. Resources and days
        /// are unchanged.
        /// </summary>
        public void Paste(DateTime DT)
        {
            if (Count == 0)
                return;

            DataObject DO;
            TimeSpan TSpan;

            foreach (DataObject objToPaste in _DataObjects)
            {
                // A clone is pasted, so the clipboard items stay intact for repeated copy-paste.
                BookingObject book = (BookingObject)objToPaste.Clone();
                TSpan = book.EndTime.Subtract(book.StartTime);

                // Clearing the key makes Create insert a new record instead of updating the copied
                // one.
                book.UniqueKey = "";
                book.StartTime = DT;
                // A booking from 10:00 to 10:45 pasted at 14:00 ends at 14:45.
                book.EndTime = DT.AddMinutes(TSpan.TotalMinutes);


                DO = _DataManager.Create(book);

                if (_Mode == Modes.Cut)
                {
                    // In cut mode, the original is removed only after its copy has been created.
                    _DataManager.Remove(objToPaste);
                }
            }
            // The clipboard is cleared after a cut so the removed originals can't be pasted again.
            if (_Mode == Modes.Cut) 
                Clear();
        }

        /// <summary>
        /// Paste the objects in the clipboard AFTER dragdrop
        /// </summary>
        /// <param name="DT">The new starttime of the objects. One object is calculated by this time,
        /// the rest of the objects will have the same offset compared to the just calculated one
        /// </param>
        /// <param name="Resources">The array of resources where the Objects were dragged to</param>
        public override void Paste(DateTime DT, ICalendarResource[] Resources, bool showSaturday, bool showSunday)
        {
            Paste(DT, true, Resources, showSaturday, showSunday);
        }

        public void Paste(DateTime DT, bool useTime, ICalendarResource[] Resources, bool showSaturday, bool showSunday)
        {
            Paste(DT, useTime, Resources, showSaturday, showSunday, null);
        }

        /// <summary>
        /// Shifts every booking by the same offset as the first one. The first booking lands on DT,
        /// or on DT's date at its own time of day when useTime is false.
        /// </summary>
        public void Paste(DateTime DT, bool useTime, ICalendarResource[] Resources, bool showSaturday, bool showSunday, PrePasteDelegate prePasteDelegate)
        {

            if (Count == 0)
                return;

            // calculate the difference between the originaly moved object and the moved DateTime
            BookingObject moveObj = (BookingObject)_DataObjects[0];
            DateTime moveDate = moveObj.StartTime;

            // This is the whole-day offset. Both sides use DT's time of day, so only the date
            // difference remains. For a first booking on Mon 09:00 and DT on Wed 14:30, this gives
            // Wed 14:30 − Mon 14:30 = 2 days.
            TimeSpan ts = DT.Subtract(new DateTime(moveDate.Year, moveDate.Month, moveDate.Day, DT.Hour, DT.Minute, DT.Second));

            double differencedDays = ts.TotalDays;
            double differencedMinutes = 0;

            // This is the time-of-day offset. In the example above it is Wed 14:30 − Wed 09:00 =
            // 330 minutes, so the first booking lands on Wed 14:30.
            if(useTime)
                differencedMinutes = DT.Subtract(new DateTime(DT.Year, DT.Month, DT.Day, moveDate.Hour, moveDate.Minute, moveDate.Second)).TotalMinutes;


            // just follow the new DateTime object with an offset
            List<DataObject> pastedObjects = new List<DataObject>();

            foreach (BookingObject dataObj in _DataObjects)
            {
                BookingObject newdataobj = (BookingObject)dataObj.Clone();

                moveDate = newdataobj.StartTime;
                moveDate = moveDate.AddDays(differencedDays);
                moveDate = moveDate.AddMinutes(differencedMinutes);
                // Saturday is checked before Sunday, so with both days hidden a Saturday time
                // moves two days, to Monday. With only Saturday hidden it moves one day, to
                // Sunday.
                if (moveDate.DayOfWeek == DayOfWeek.Saturday)
                {
                    if (!showSaturday)
                        moveDate = moveDate.AddDays(1);
                }
                if (moveDate.DayOfWeek == DayOfWeek.Sunday)
                {
                    if (!showSunday)
                        moveDate = moveDate.AddDays(1);
                }
                // Start, end and meeting time are each shifted on their own. A booking spanning
                // into a hidden weekend day can therefore change length.
                newdataobj.StartTime = moveDate;

                moveDate = newdataobj.EndTime;
                moveDate = moveDate.AddDays(differencedDays);
                moveDate = moveDate.AddMinutes(differencedMinutes);
                if (moveDate.DayOfWeek == DayOfWeek.Saturday)
                {
                    if (!showSaturday)
                        moveDate = moveDate.AddDays(1);
                }
                if (moveDate.DayOfWeek == DayOfWeek.Sunday)
                {
                    if (!showSunday)
                        moveDate = moveDate.AddDays(1);
                }
                newdataobj.EndTime = moveDate;

                // The meeting time moves only when it is set, and it follows the same offsets and
                // weekend rules.
                if (newdataobj.MeetingTime.HasValue)
                {
                    moveDate = newdataobj.MeetingTime.Value;
                    moveDate = moveDate.AddDays(differencedDays);
                    moveDate = moveDate.AddMinutes(differencedMinutes);
                    if (moveDate.DayOfWeek == DayOfWeek.Saturday)
                    {
                        if (!showSaturday)
                            moveDate = moveDate.AddDays(1);
                    }
                    if (moveDate.DayOfWeek == DayOfWeek.Sunday)
                    {
                        if (!showSunday)
                            moveDate = moveDate.AddDays(1);
                    }
                    newdataobj.MeetingTime = moveDate;
                }
    
                // The last chair or dentist in Resources wins, because each match replaces the
                // previous assignment. A null Resources array keeps the original resources.
                if (Resources != null)
                {
                    foreach (ICalendarResource res in Resources)
                    {
                        if (typeof(ChairObject).IsAssignableFrom(res.GetType()))
                        {
                            setPrimaryResource(res, newdataobj);
                        }
                        if (typeof(DentistObject).IsAssignableFrom(res.GetType()))
                        {
                            setSecondaryResource(res, newdataobj);
                        }
                    }
                }

                // The delegate runs after all times and resources are set, and before Create, so
                // it can change the final object.
                if (prePasteDelegate != null)
                {
                    prePasteDelegate(newdataobj);
                }
                // check the clipboard mode and act depending on it
                DataObject DO = _DataManager.Create(newdataobj);
                pastedObjects.Add(DO);

                if (_Mode == Modes.Cut)
                {
                    _DataManager.Remove(dataObj);
                }
            }

            if (_Mode == Modes.Cut)
                Clear();

            
            // Listeners receive the created objects, not the clones passed in.
            OnDataObjectsPasted(pastedObjects);
        }

        /// <summary>
        /// Virtual so subclasses can decide how a dropped chair is assigned. Here it replaces
        /// ChairIds with just this resource.
        /// </summary>
        virtual public void setPrimaryResource(ICalendarResource res, BookingObject newdataobj)
        {
            /* The resource is a machine */
            List<int> NL = new List<int>();
            NL.Add(res.CalendarResourceId);
            newdataobj.ChairIds = NL;
        }

        /// <summary>
        /// Replaces the other-dentist list with this dentist alone and makes the same dentist the
        /// primary one.
        /// </summary>
        virtual public void setSecondaryResource(ICalendarResource res, BookingObject newdataobj)
        {
            /* The resource is a person */
            List<int> NL = new List<int>();
            NL.Add(res.CalendarResourceId);
            newdataobj.OtherDentistIds = NL;

            newdataobj.PrimaryDentistId = res.CalendarResourceId;

        }
        public delegate void PrePasteDelegate(DataObject dataObject);

        /// <summary>
        /// Paste the objects in the clipboard AFTER dragdrop
        /// </summary>
        /// <param name="DT">The new starttime of the objects. One object is calculated by this time,
        /// the rest of the objects will have the same offset compared to the just calculated one
        /// </param>
        /// <param name="Resources">The array of resources where the Objects were dragged to</param>
        public void Paste(DateTime DT, ICalendarResource[] Resources)
        {
            if (Count == 0)
                return;

            // calculate the difference between the originaly moved object and the moved DateTime
            BookingObject moveObj = _DataObjects[0] as BookingObject;
            DateTime moveDate = moveObj.StartTime;

            // Here the day offset is the full difference between DT and the first booking's start,
            // including time of day.
            TimeSpan ts = DT.Subtract(new DateTime(moveDate.Year, moveDate.Month, moveDate.Day, moveDate.Hour, moveDate.Minute, moveDate.Second));


            double differencedDays = ts.TotalDays;
            double differencedMinutes = 0;

            differencedMinutes = DT.Subtract(new DateTime(DT.Year, DT.Month, DT.Day, DT.Hour, DT.Minute, DT.Second)).TotalMinutes;


            // just follow the new DateTime object with an offset

            foreach (BookingObject dataObj in _DataObjects)
            {
                BookingObject newdataobj = (BookingObject)dataObj.Clone();
                moveDate = newdataobj.StartTime;
                moveDate = moveDate.AddDays(differencedDays);
                moveDate = moveDate.AddMinutes(differencedMinutes);
                newdataobj.StartTime = moveDate;

                moveDate = newdataobj.EndTime;
                moveDate = moveDate.AddDays(differencedDays);
                moveDate = moveDate.AddMinutes(differencedMinutes);
                newdataobj.EndTime = moveDate;

                // Resources must not be null in this overload, because the foreach throws on null.
                foreach (ICalendarResource res in Resources)
                {
                    if (typeof(ChairObject).IsAssignableFrom(res.GetType()))
                    {
                        setPrimaryResource(res, newdataobj);
                    }
                    if (typeof(DentistObject).IsAssignableFrom(res.GetType()))
                    {
                        setSecondaryResource(res, newdataobj);
                    }
                }

                // check the clipboard mode and act depending on it
                DataObject DO = _DataManager.Create(newdataobj);

                // The original is removed only after its replacement has been created.
                if (_Mode == Modes.Cut)
                {
                    _DataManager.Remove(dataObj);
                }
            }

            if (_Mode == Modes.Cut)
                Clear();
        }
    }
}
