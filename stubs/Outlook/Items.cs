// Stand-in for Outlook's interop (Microsoft.Office.Interop.Outlook): the calendar folder and its
// item collections with Restrict and Sort.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop.Outlook
{
    public delegate void ItemsEvents_ItemAddEventHandler(object Item);
    public delegate void ItemsEvents_ItemChangeEventHandler(object Item);
    public delegate void ItemsEvents_ItemRemoveEventHandler();

    public class MAPIFolder
    {
        private readonly List<_AppointmentItem> appointments = new List<_AppointmentItem>();

        internal event ItemsEvents_ItemAddEventHandler ItemAdd;
        internal event ItemsEvents_ItemChangeEventHandler ItemChange;
        internal event ItemsEvents_ItemRemoveEventHandler ItemRemove;

        public Items Items
        {
            get
            {
                lock (appointments)
                {
                    // Each read copies the list as it stands, so an Items taken earlier never sees
                    // later saves or deletes. Outlook's Items follows the folder.
                    return new Items(this, new List<_AppointmentItem>(appointments));
                }
            }
        }

        internal void Save(_AppointmentItem appointment)
        {
            bool added = false;
            lock (appointments)
            {
                if (!appointments.Contains(appointment))
                {
                    appointments.Add(appointment);
                    added = true;
                }
            }
            if (added)
            {
                ItemAdd?.Invoke(appointment);
            }
            else
            {
                ItemChange?.Invoke(appointment);
            }
        }

        internal void Delete(_AppointmentItem appointment)
        {
            bool removed;
            lock (appointments)
            {
                removed = appointments.Remove(appointment);
            }
            if (removed)
            {
                ItemRemove?.Invoke();
            }
        }
    }

    /// <summary>
    /// The items of a folder as they were when the collection was taken.
    /// </summary>
    public class Items : IEnumerable
    {
        private static readonly Regex condition = new Regex(@"^\s*\[(\w+)\]\s*(>=|<=|<>|=|>|<)\s*'([^']*)'\s*$");
        private static readonly string[] dateFormats = { "dd/MM/yyyy hh:mm tt", "dd/MM/yyyy HH:mm tt", "dd/MM/yyyy HH:mm", "dd/MM/yyyy" };

        private readonly MAPIFolder folder;
        private readonly List<_AppointmentItem> appointments;

        internal Items(MAPIFolder folder, List<_AppointmentItem> appointments)
        {
            this.folder = folder;
            this.appointments = appointments;
        }

        public bool IncludeRecurrences { get; set; }

        public int Count
        {
            get { return appointments.Count; }
        }

        public event ItemsEvents_ItemAddEventHandler ItemAdd
        {
            add { folder.ItemAdd += value; }
            remove { folder.ItemAdd -= value; }
        }

        public event ItemsEvents_ItemChangeEventHandler ItemChange
        {
            add { folder.ItemChange += value; }
            remove { folder.ItemChange -= value; }
        }

        public event ItemsEvents_ItemRemoveEventHandler ItemRemove
        {
            add { folder.ItemRemove += value; }
            remove { folder.ItemRemove -= value; }
        }

        /// <summary>
        /// Keeps the items that meet every condition of a filter such as
        /// "[Start] >= '01/02/2024 00:00 AM' and [Start] &lt;= '28/02/2024 11:59 PM'"
        /// (conditions on Start or End, joined by "and", dates as dd/MM/yyyy with a time).
        /// </summary>
        public Items Restrict(string Filter)
        {
            List<_AppointmentItem> kept = new List<_AppointmentItem>(appointments);
            foreach (string part in Regex.Split(Filter, @"\s+and\s+", RegexOptions.IgnoreCase))
            {
                Match match = condition.Match(part);
                DateTime value;
                if (!match.Success || !DateTime.TryParseExact(match.Groups[3].Value, dateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, out value))
                {
                    // Outlook reads filter dates in the system's short date format and allows
                    // other properties as well as or and not. Here only Start or End with
                    // day/month/year dates passes, and anything else raises an ArgumentException
                    // rather than a COM error.
                    throw new ArgumentException("Cannot parse condition: " + part);
                }
                string property = match.Groups[1].Value;
                if (!property.Equals("Start", StringComparison.OrdinalIgnoreCase) && !property.Equals("End", StringComparison.OrdinalIgnoreCase))
                {
                    throw new ArgumentException("Unknown property in condition: " + part);
                }
                bool start = property.Equals("Start", StringComparison.OrdinalIgnoreCase);
                string op = match.Groups[2].Value;
                kept = kept.FindAll(a => Meets((start ? a.Start : a.End).CompareTo(value), op));
            }
            return new Items(folder, kept);
        }

        private static bool Meets(int comparison, string op)
        {
            switch (op)
            {
                case ">=": return comparison >= 0;
                case "<=": return comparison <= 0;
                case ">": return comparison > 0;
                case "<": return comparison < 0;
                case "=": return comparison == 0;
                default: return comparison != 0;
            }
        }

        /// <summary>
        /// Sorts by "[Start]" or "[End]".
        /// </summary>
        public void Sort(string Property, object Descending)
        {
            // Any name but Start sorts by End, where Outlook sorts by the named property.
            bool start = Property.Trim('[', ']').Equals("Start", StringComparison.OrdinalIgnoreCase);
            appointments.Sort((a, b) => start ? a.Start.CompareTo(b.Start) : a.End.CompareTo(b.End));
            if (Descending is bool && (bool)Descending)
            {
                appointments.Reverse();
            }
        }

        public IEnumerator GetEnumerator()
        {
            return appointments.GetEnumerator();
        }
    }
}
