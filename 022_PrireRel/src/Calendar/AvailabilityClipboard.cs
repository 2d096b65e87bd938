/*
 * Pastes copied or cut availability entries into the calendar. Each held entry is cloned, moved to
 * the target time, day and resources, and created through the data manager. The entries come from
 * the base clipboard's _DataObjects, and the first one sets the time shift for all of them, so
 * entries keep their spacing. Week parity, day of week and validity window are recomputed from the
 * target so that AvailabilityObject.CEIsIncluded matches the clone there. In Cut mode each
 * original is removed after its copy is created, and the clipboard is cleared at the end.
 */
using PrireRel.Calendar.Interfaces;
using PrireRel.Data;
using PrireRel.General;
using System;
using System.Collections.Generic;
using System.Globalization;

namespace PrireRel.Calendar
{
    //
    // This object handles copy and paste of a single resource. It does not support multiple availabilities for a single resource
    // To do that a new version must be developed
    //
	public class AvailabilityClipboard : Clipboard
    {
        public AvailabilityClipboard(DataManager DM) : base(DM) { }
        /// <summary>
        /// Pastes at DT's time of day onto the given chair and dentist resources, then raises the
        /// pasted notification with the created entries. An empty clipboard returns at once,
        /// creating nothing and raising nothing.
        /// </summary>
        public override void Paste(DateTime DT, ICalendarResource[] Resources, bool showSaturday, bool showSunday)
        {
            if (Count == 0)
            {
                return;
            }

            AvailabilityObject newObject = null;
            AvailabilityObject objStart = (AvailabilityObject)_DataObjects[0];

            DateTime oldValidStart = objStart.ValidFrom;
            DateTime oldStart = objStart.StartTime;

            // Keeps the first entry's date but takes DT's clock time. For example, a first entry
            // at 08:00 pasted at 10:30 gives a 150 minute shift. Convert.ToInt32 rounds any
            // fractional minutes from DT's seconds to a whole minute.
            DateTime newStart = new DateTime(oldStart.Year, oldStart.Month, oldStart.Day, DT.Hour, DT.Minute, DT.Second);
            TimeSpan differenceStart = newStart.Subtract(oldStart);
            int minutesDifference = Convert.ToInt32(differenceStart.TotalMinutes);

            List<DataObject> _createdItems = new List<DataObject>();

            foreach (AvailabilityObject oldObject in _DataObjects)
            {
                newObject = (AvailabilityObject)oldObject.Clone();
                // Clones carry the original key, so it is reset before Create; UniqueKey parses it
                // into an IndexId of -1.
                newObject.UniqueKey = "-1";

                //
                // An entry that was to be used every second week
                // will now remain the same - the way it is saved
                // in the database was changed to minimize hardcoding
                //
                if (newObject.Period != 3)
                {
                    System.Globalization.CultureInfo ci = new System.Globalization.CultureInfo("da-DK");
                    System.Globalization.Calendar calendar = ci.Calendar;
                    // Parity comes from the clone's unshifted StartTime: an even week number gives
                    // Period 1 and an odd one Period 2, the same mapping as the (week % 2) + 1
                    // test in CEIsIncluded. Period 3 entries are left unchanged.
                    int currentWeek = calendar.GetWeekOfYear(newObject.StartTime, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday);

                    if (currentWeek % 2 == 0)
                    { // Even
                        newObject.Period = 1; // Weeks
                    }
                    else
                    {
                        newObject.Period = 2; // Weeks
                    }
                }

                if (newObject.DayOfWeek > 0)
                {
                    // Only entries bound to a day are moved, since 0 means any day.
                    // System.DayOfWeek counts Sunday as 0, so adding 1 gives 1 for Sunday through
                    // 7 for Saturday; a Wednesday target gives 4.
                    newObject.DayOfWeek = Convert.ToInt32(DT.DayOfWeek) + 1;
                }
                
                DateTime oldStartDate = newObject.ValidFrom;
                DateTime oldEndDate = newObject.ValidTo;
                if (oldStartDate.Date == oldEndDate.Date)
                {
                    // Validity o a single day
                    newObject.ValidFrom = DT;
                    newObject.ValidTo = DT;
                }
                else
                {
                    // A multi-day window that already contains the target date is kept as it is.
                    // Otherwise it is moved to start at DT with the same length, so a window whose
                    // dates are 6 days apart becomes DT to DT plus 6 days.
                    if (!(DT.Date >= oldStartDate && DT.Date <= oldEndDate))
                    {
                        newObject.ValidFrom = DT;
                        TimeSpan ts = oldEndDate.Date.Subtract(oldStartDate.Date);
                        newObject.ValidTo = DT.AddDays(ts.TotalDays);
                    }
                }

                // Both ends move by the same shift, so the entry's length is unchanged, and the
                // date part stays as copied unless the shift crosses midnight.
                newObject.StartTime = newObject.StartTime.AddMinutes(minutesDifference);
                newObject.EndTime = newObject.EndTime.AddMinutes(minutesDifference);

                if (Resources != null)
                {
                    foreach (object resource in Resources)
                    {
                        // A chair resource sets ChairId and a dentist resource sets DentistId, and
                        // other types are ignored. With several resources of one type the last one
                        // wins, and a null array keeps the copied ids.
                        if (typeof(ChairObject).IsAssignableFrom(resource.GetType()))
                        {
                            newObject.ChairId = ((ICalendarResource)resource).CalendarResourceId;
                        }
                        if (typeof(DentistObject).IsAssignableFrom(resource.GetType()))
                        {
                            newObject.DentistId = ((ICalendarResource)resource).CalendarResourceId;
                        }
                    }
                }
                //Create the new object in the database
                DataObject insertedObject = _DataManager.Create(newObject);
                _createdItems.Add(insertedObject);

                // Each original is removed right after its copy is created, so if a later Create
                // throws, the earlier entries are already moved.
                if (_Mode == Modes.Cut)
                {
                    _DataManager.Remove(oldObject);
                }
            }

            if (_Mode == Modes.Cut)
            {
                // Clear runs only for a cut; after a copy the entries stay held for further
                // pastes.
                Clear();
            }
            // Only this overload reports the created objects, in creation order.
            OnDataObjectsPasted(_createdItems);
        }

        /// <summary>
        /// Pastes every held entry to start exactly at DT while keeping its length, so a 45 minute
        /// entry pasted at 14:00 ends at 14:45. Day of week, period, validity and resources stay as
        /// copied, and no pasted notification is raised.
        /// </summary>
        public void Paste(DateTime DT)
        {
            if (Count == 0)
            {
                return;
            }

            foreach (DataObject obj in _DataObjects)
            {
                AvailabilityObject clonedObject = (AvailabilityObject)obj.Clone();
                TimeSpan ts = clonedObject.EndTime.Subtract(clonedObject.StartTime);

                clonedObject.UniqueKey = "";
                clonedObject.StartTime = DT;
                clonedObject.EndTime = DT.AddMinutes(ts.TotalMinutes);

                object result = _DataManager.Create(clonedObject);

                if (_Mode == Modes.Cut)
                {
                    _DataManager.Remove(obj);
                }
            }
            if (_Mode == Modes.Cut)
            {
                Clear();
            }
        }

        /// <summary>
        /// Follows the same steps as the four-argument overload, but keeps no list of created
        /// entries and raises no pasted notification.
        /// </summary>
        public void Paste(DateTime DT, ICalendarResource[] Resources)
        {
            if (Count == 0)
            {
                return;
            }

            AvailabilityObject objStart = (AvailabilityObject)_DataObjects[0];

            DateTime oldValidStart = objStart.ValidFrom;
            DateTime oldStart = objStart.StartTime;

            DateTime newStart = new DateTime(oldStart.Year, oldStart.Month, oldStart.Day, DT.Hour, DT.Minute, DT.Second);
            TimeSpan differenceStart = newStart.Subtract(oldStart);
            int minutesDifference = Convert.ToInt32(differenceStart.TotalMinutes);

            foreach (AvailabilityObject oldObject in _DataObjects)
            {
                AvailabilityObject newObject = (AvailabilityObject)oldObject.Clone();
                newObject.UniqueKey = "-1";

                //
                // An entry that was to be used every second week
                // will now remain the same - the way it is saved
                // in the database was changed to minimize hardcoding
                //
                if (newObject.Period != 3)
                {
                    System.Globalization.CultureInfo ci = new System.Globalization.CultureInfo("da-DK");
                    System.Globalization.Calendar calendar = ci.Calendar;
                    int currentWeek = calendar.GetWeekOfYear(newObject.StartTime, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday);

                    if (currentWeek % 2 == 0)
                    { // Even
                        newObject.Period = 1; // Weeks
                    }
                    else
                    {
                        newObject.Period = 2; // Weeks
                    }
                }

                if (newObject.DayOfWeek > 0)
                {
                    newObject.DayOfWeek = Convert.ToInt32(DT.DayOfWeek) + 1;
                }

                DateTime oldStartDate = newObject.ValidFrom;
                DateTime oldEndDate = newObject.ValidTo;
                if (oldStartDate.Date == oldEndDate.Date)
                {
                    // Validity on a single day
                    newObject.ValidFrom = DT;
                    newObject.ValidTo = DT;
                }
                else
                {
                    if (!(DT.Date >= oldStartDate && DT.Date <= oldEndDate))
                    {
                        newObject.ValidFrom = DT;
                        TimeSpan ts = oldEndDate.Date.Subtract(oldStartDate.Date);
                        newObject.ValidTo = DT.AddDays(ts.TotalDays);
                    }
                }

                newObject.StartTime = newObject.StartTime.AddMinutes(minutesDifference);
                newObject.EndTime = newObject.EndTime.AddMinutes(minutesDifference);

                foreach (object resource in Resources)
                {
                    if (typeof(ChairObject).IsAssignableFrom(resource.GetType()))
                    {
                        newObject.ChairId = ((ICalendarResource)resource).CalendarResourceId;
                    }
                    if (typeof(DentistObject).IsAssignableFrom(resource.GetType()))
                    {
                        newObject.DentistId = ((ICalendarResource)resource).CalendarResourceId;
                    }
                }
                //Create the new object in the database
                object result = _DataManager.Create(newObject);

                if (_Mode == Modes.Cut)
                {
                    _DataManager.Remove(oldObject);
                }
            }

            if (_Mode == Modes.Cut)
            {
                Clear();
            }
        }
	}
}
