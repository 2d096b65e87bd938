/*
 * Reload is the hub of the calendar. The view mode and span choose the days and the resource sets,
 * the providers load the entries and the dentist-to-chair matrix, and BuildColumns crosses every
 * day with every resource set to make columns of slots. SetHours and CalculatePixels then turn
 * minutes into pixels and into side-by-side lanes. The nested grid control paints by calling back
 * into the calendar and passes mouse and key input to it. Selection lives in the slots' Selected
 * flags plus a minute range on the selected column, and it is mirrored into the optional details
 * list behind a guard flag so neither side echoes the other.
 */
namespace PrireRel.Calendar
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;
    using static PrireRel.Calendar.CalendarOptions;
    using PrireRel.Calendar.Interfaces;
    using PrireRel.Data;
    using DataObject = PrireRel.Data.DataObject;
    using ListView = PrireRel.Controls.ListView;
    using ListViewFormat = PrireRel.Controls.ListViewFormat;

    /// <summary>
    /// A calendar of entries (availabilities, bookings) over a day, a week or a month. Each column
    /// is a date with its resources (a chair, a dentist); the entries the entry provider returns
    /// for the view are drawn as blocks on a time grid, with the hour column (ControlTimeLine) at
    /// the left and, once EnableDetails is called, a list of the selected column's entries below.
    /// Creating, editing and deleting are left to the callers through the Create, Edit and Delete
    /// events; the calendar redraws when the entries' data list changes.
    /// </summary>
    public class ControlCalendar : UserControl
    {
        /// <summary>
        /// The resource array starts with the column's CalendarDate, followed by its chair or
        /// dentist resources.
        /// </summary>
        public delegate void CreateEventHandler(DateTime StartTime, DateTime EndTime, ICalendarResource[] CalendarResources);

        /// <summary>
        /// Edit and Delete receive the distinct data objects of the selected slots, never an empty
        /// array.
        /// </summary>
        public delegate void DataObjectsEventHandler(DataObject[] DataObjects);

        public delegate void SelectedColumnChangedEventHandler(CalendarColumn Col);

        public delegate void SpanModeChangedEventHandler(SpanModeOptions Mode);

        public delegate void ZoomModeChangedEventHandler(ZoomModeOptions Mode);

        public event CreateEventHandler Create;
        public event DataObjectsEventHandler Edit;
        public event DataObjectsEventHandler Delete;
        public event SelectedColumnChangedEventHandler SelectedColumnChanged;
        public event SpanModeChangedEventHandler SpanModeChanged;
        public event ZoomModeChangedEventHandler ZoomModeChanged;

        /// <summary>
        /// Supplies the work-day hours, weekend flags, colours, fonts and the column width below
        /// which slot text is hidden.
        /// </summary>
        public ControlCalendarConfig Config = new ControlCalendarConfig();

        /// <summary>
        /// Minutes per grid row; time selections snap to it.
        /// </summary>
        public int DrawMinuteInterval = 15;

        /// <summary>
        /// The first and the last (excluded) hour shown.
        /// </summary>
        public int _StartHour = 8;
        /// <summary>
        /// Both hours are overwritten by SetHours, which the constructor already calls, so these
        /// starting values never reach the screen.
        /// </summary>
        public int _EndHour = 16;

        /// <summary>
        /// The y pixel of each minute shown, counted from _StartHour, from 0 to the last minute.
        /// </summary>
        public Hashtable MinutePixels = new Hashtable();

        /// <summary>
        /// None is the state before any InitView call. It has no resource sets, so no columns are
        /// built.
        /// </summary>
        private enum ViewModes { None, Clinic, ClinicSingleDentist, Chair, Dentist }

        private const int TimeLineWidth = 40;
        /// <summary>
        /// OnLayout caps this at a third of the control's height.
        /// </summary>
        private const int DetailsHeight = 120;

        /// <summary>
        /// May be null; LoadMatrix then draws no availability background.
        /// </summary>
        private ICalendarMatrixProvider matrixProvider;
        private ICalendarEntryProvider entryProvider;
        private ICalendarResourceProvider chairProvider;
        private ICalendarResourceProvider dentistProvider;
        private CalendarSlotFormat slotFormat;
        private string entryName;
        private string entryNamePlural;
        /// <summary>
        /// May be null. The copy, cut and paste keys then do nothing, and the menu leaves out the
        /// clipboard items.
        /// </summary>
        private PrireRel.General.Clipboard clipboard;

        private ControlTimeLine timeLine;
        private CalendarGrid grid;
        private ListView detailsList;
        private ListViewFormat detailsFormat;
        private ContextMenu menu;
        /// <summary>
        /// Cached by PenGrid and rebuilt when Config.GridColor changes.
        /// </summary>
        private Pen penGrid;

        private SpanModeOptions spanMode = SpanModeOptions.Day;
        private ZoomModeOptions zoomMode = ZoomModeOptions.None;
        /// <summary>
        /// Anchors the period shown. Clicking a column moves it to that column's date.
        /// </summary>
        private DateTime currentDate = DateTime.Today;
        private ViewModes viewMode = ViewModes.None;
        private int viewClinicId;
        private int viewChairId;
        private int viewDentistId;

        /// <summary>
        /// The days of the period, after the weekend filter. A day's index in this list picks the
        /// column's background colour.
        /// </summary>
        private List<DateTime> days = new List<DateTime>();
        private List<ICalendarResource[]> resourceSets = new List<ICalendarResource[]>();
        private DataList entries;
        private List<ICalendarTimeSlot> matrix = new List<ICalendarTimeSlot>();
        private List<CalendarColumn> columns = new List<CalendarColumn>();
        private CalendarColumn selectedColumn;
        /// <summary>
        /// Minutes counted from _StartHour, snapped to DrawMinuteInterval. -1 means there is no
        /// time selection; selectionEndMinute alone carries no meaning.
        /// </summary>
        private int selectionStartMinute = -1;
        private int selectionEndMinute = -1;
        private bool selecting;
        /// <summary>
        /// Set while the code fills or selects rows of the details list, so the list's own
        /// SelectedIndexChanged is not copied back into the slots.
        /// </summary>
        private bool syncingDetails;

        public ControlCalendar(ICalendarMatrixProvider MatrixProvider, ICalendarEntryProvider EntryProvider, ICalendarResourceProvider ChairProvider, ICalendarResourceProvider DentistProvider, CalendarSlotFormat SlotFormat, string EntryName, string EntryNamePlural, PrireRel.General.Clipboard Clipboard)
        {
            matrixProvider = MatrixProvider;
            entryProvider = EntryProvider;
            chairProvider = ChairProvider;
            dentistProvider = DentistProvider;
            slotFormat = SlotFormat;
            entryName = EntryName;
            entryNamePlural = EntryNamePlural;
            clipboard = Clipboard;

            BackColor = Color.White;
            grid = new CalendarGrid(this);
            timeLine = new ControlTimeLine(this);
            Controls.Add(grid);
            Controls.Add(timeLine);

            menu = new ContextMenu();
            menu.Popup += new EventHandler(menu_Popup);
            // The menu belongs to the grid, not the whole control, so right-clicks on the details
            // list do not open it. Its items are rebuilt on every Popup.
            grid.ContextMenu = menu;

            if (clipboard != null)
            {
                // Removed again in Dispose, so the clipboard does not keep this control alive or
                // call into it after disposal.
                clipboard.DataObjectsPasted += clipboard_DataObjectsPasted;
            }
            Size = new Size(600, 400);
            // With no columns yet, this sets the plain work-day hours for the zoom mode.
            SetHours();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (clipboard != null)
                {
                    clipboard.DataObjectsPasted -= clipboard_DataObjectsPasted;
                }
                // Unsubscribing stops the entry list from calling BuildColumns on a disposed
                // control.
                if (entries != null)
                {
                    entries.DataListChanged -= entries_DataListChanged;
                }
                if (slotFormat != null)
                {
                    slotFormat.Dispose();
                }
                if (penGrid != null)
                {
                    penGrid.Dispose();
                }
                menu.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Properties

        public SpanModeOptions SpanMode
        {
            get { return spanMode; }
            set
            {
                // Setting the same mode does nothing, so no reload and no event.
                if (spanMode == value)
                {
                    return;
                }
                spanMode = value;
                // The days change, so the entries are loaded again. The event is raised
                // afterwards, so handlers see the new columns.
                Reload();
                if (SpanModeChanged != null)
                {
                    SpanModeChanged(value);
                }
            }
        }

        public ZoomModeOptions ZoomMode
        {
            get { return zoomMode; }
            set
            {
                if (zoomMode == value)
                {
                    return;
                }
                zoomMode = value;
                // Zoom changes only the hours and pixel positions; the entries stay as loaded.
                SetHours();
                CalculatePixels();
                if (ZoomModeChanged != null)
                {
                    ZoomModeChanged(value);
                }
            }
        }

        public Color[] ColorsUnselected
        {
            get { return Config.ColorsUnselected; }
        }

        public Pen PenGrid
        {
            get
            {
                if (penGrid == null || penGrid.Color != Config.GridColor)
                {
                    penGrid = new Pen(Config.GridColor);
                }
                return penGrid;
            }
        }

        public CalendarColumn SelectedColumn
        {
            get { return selectedColumn; }
        }

        private int HeaderHeight
        {
            // Room for the two lines ColumnTitle draws, date and resource names, plus 6 pixels.
            get { return Config.CalendarFontGeneral.Height * 2 + 6; }
        }

        private int TotalMinutes
        {
            // With 8 to 16 this is 480. SetHours keeps it at least 60.
            get { return (_EndHour - _StartHour) * 60; }
        }

        #endregion

        #region Views

        /// <summary>
        /// Shows a list of the selected column's entries below the calendar, with these column
        /// headers and filled through the format.
        /// </summary>
        public void EnableDetails(ListView List, string[] Headers, ListViewFormat Format)
        {
            detailsList = List;
            detailsFormat = Format;
            detailsList.View = View.Details;
            detailsList.FullRowSelect = true;
            detailsList.Columns.Clear();
            foreach (string header in Headers)
            {
                // An empty header gets a narrow 24-pixel column; every other header gets 90
                // pixels.
                detailsList.Columns.Add(header, header.Length == 0 ? 24 : 90);
            }
            detailsList.SelectedIndexChanged += new EventHandler(detailsList_SelectedIndexChanged);
            detailsList.DoubleClick += new EventHandler(detailsList_DoubleClick);
            Controls.Add(detailsList);
            // The layout now takes space from the grid for the list, and the list is filled with
            // the selected column's entries.
            PerformLayout();
            FillDetails();
        }

        /// <summary>
        /// One column per chair of the clinic.
        /// </summary>
        public void InitViewByClinicId(int ClinicId)
        {
            InitView(ViewModes.Clinic, ClinicId, 0, 0);
        }

        /// <summary>
        /// One column per chair of the clinic, holding only the dentist's entries.
        /// </summary>
        public void InitViewByClinicIdSingleDentistId(int ClinicId, int DentistId)
        {
            InitView(ViewModes.ClinicSingleDentist, ClinicId, 0, DentistId);
        }

        public void InitViewByChairId(int ChairId)
        {
            InitView(ViewModes.Chair, 0, ChairId, 0);
        }

        public void InitViewByDentistId(int DentistId)
        {
            InitView(ViewModes.Dentist, 0, 0, DentistId);
        }

        /// <summary>
        /// Identifiers that the mode does not use are passed as 0.
        /// </summary>
        private void InitView(ViewModes mode, int clinicId, int chairId, int dentistId)
        {
            viewMode = mode;
            viewClinicId = clinicId;
            viewChairId = chairId;
            viewDentistId = dentistId;
            Reload();
        }

        public void GotoDate(DateTime DT)
        {
            currentDate = DT.Date;
            Reload();
        }

        /// <summary>
        /// Moves one day, week or month back, after the span shown.
        /// </summary>
        public void DatePeriodLeft()
        {
            MovePeriod(-1);
        }

        public void DatePeriodRight()
        {
            MovePeriod(1);
        }

        private void MovePeriod(int direction)
        {
            switch (spanMode)
            {
                case SpanModeOptions.Week:
                    currentDate = currentDate.AddDays(7 * direction);
                    break;
                case SpanModeOptions.Month:
                    // AddMonths keeps the day where it can. The 31st moved one month forward
                    // becomes the last day of the shorter month.
                    currentDate = currentDate.AddMonths(direction);
                    break;
                default:
                    currentDate = currentDate.AddDays(direction);
                    break;
            }
            Reload();
            // Raised even when the column matches the old one in date and resources, because
            // BuildColumns always creates new column objects.
            if (selectedColumn != null && SelectedColumnChanged != null)
            {
                SelectedColumnChanged(selectedColumn);
            }
        }

        /// <summary>
        /// Loads the view's resources and entries for the period of the current date and builds
        /// the columns.
        /// </summary>
        private void Reload()
        {
            days = PeriodDays();
            resourceSets = ViewResources();
            if (entries != null)
            {
                // The old list is unhooked, so its later changes no longer rebuild this view.
                entries.DataListChanged -= entries_DataListChanged;
                entries = null;
            }
            matrix.Clear();
            if (viewMode != ViewModes.None && days.Count > 0)
            {
                DateTime start = days[0];
                // The end is the last day's 23:59:59, so the whole day is included.
                DateTime end = days[days.Count - 1].AddDays(1).AddSeconds(-1);
                entries = LoadEntries(start, end);
                if (entries != null)
                {
                    entries.DataListChanged += entries_DataListChanged;
                }
                // The matrix is loaded after entries; it depends only on resourceSets and the
                // mode.
                LoadMatrix(start, end);
            }
            BuildColumns();
        }

        private List<DateTime> PeriodDays()
        {
            DateTime first;
            DateTime last;
            switch (spanMode)
            {
                case SpanModeOptions.Week:
                    // Goes back to the Monday. Sunday (0) gives (0+6)%7 = 6 days back, Monday 0
                    // days and Wednesday 2 days.
                    first = currentDate.AddDays(-(((int)currentDate.DayOfWeek + 6) % 7));
                    last = first.AddDays(6);
                    break;
                case SpanModeOptions.Month:
                    first = new DateTime(currentDate.Year, currentDate.Month, 1);
                    last = first.AddMonths(1).AddDays(-1);
                    break;
                default:
                    first = currentDate;
                    last = currentDate;
                    break;
            }
            List<DateTime> list = new List<DateTime>();
            for (DateTime day = first; day <= last; day = day.AddDays(1))
            {
                // A single day is shown whatever weekday it is.
                if (spanMode == SpanModeOptions.Day
                    || ((day.DayOfWeek != DayOfWeek.Saturday || Config.ShowSaturday)
                        && (day.DayOfWeek != DayOfWeek.Sunday || Config.ShowSunday)))
                {
                    list.Add(day);
                }
            }
            return list;
        }

        private List<ICalendarResource[]> ViewResources()
        {
            List<ICalendarResource[]> list = new List<ICalendarResource[]>();
            switch (viewMode)
            {
                case ViewModes.Clinic:
                    // One resource set per chair, each holding only that chair.
                    foreach (ICalendarResource chair in chairProvider.GetCalendarResourcesByParentId(viewClinicId))
                    {
                        list.Add(new ICalendarResource[] { chair });
                    }
                    break;
                case ViewModes.ClinicSingleDentist:
                    // The dentist is looked up once. If the id is not found, the columns hold only
                    // their chair.
                    ICalendarResource dentist = FindResource(dentistProvider, viewDentistId);
                    foreach (ICalendarResource chair in chairProvider.GetCalendarResourcesByParentId(viewClinicId))
                    {
                        list.Add(dentist == null ? new ICalendarResource[] { chair } : new ICalendarResource[] { chair, dentist });
                    }
                    break;
                case ViewModes.Chair:
                    // A chair that is not found gives an empty set. Each day then has one column
                    // whose only resource is its date.
                    list.Add(ResourceArray(FindResource(chairProvider, viewChairId)));
                    break;
                case ViewModes.Dentist:
                    list.Add(ResourceArray(FindResource(dentistProvider, viewDentistId)));
                    break;
            }
            return list;
        }

        private static ICalendarResource[] ResourceArray(ICalendarResource resource)
        {
            return resource == null ? new ICalendarResource[0] : new ICalendarResource[] { resource };
        }

        private static ICalendarResource FindResource(ICalendarResourceProvider provider, int id)
        {
            // Items that are not resources are skipped, and the first id match is returned.
            foreach (object obj in provider.GetCalendarResources())
            {
                ICalendarResource resource = obj as ICalendarResource;
                if (resource != null && resource.CalendarResourceId == id)
                {
                    return resource;
                }
            }
            return null;
        }

        private DataList LoadEntries(DateTime start, DateTime end)
        {
            switch (viewMode)
            {
                case ViewModes.Clinic:
                    // The clinic modes also pass the chair provider to the entry provider.
                    return entryProvider.GetEntriesByClinic(viewClinicId, start, end, chairProvider);
                case ViewModes.ClinicSingleDentist:
                    return entryProvider.GetEntriesByClinicSingleUser(viewClinicId, viewDentistId, start, end, chairProvider);
                case ViewModes.Chair:
                    return entryProvider.GetEntriesByChair(viewChairId, start, end);
                case ViewModes.Dentist:
                    return entryProvider.GetEntriesByDentist(viewDentistId, start, end);
            }
            return null;
        }

        /// <summary>
        /// Reads when which dentist is at which chair, drawn as the columns' background.
        /// </summary>
        private void LoadMatrix(DateTime start, DateTime end)
        {
            if (matrixProvider == null)
            {
                return;
            }
            switch (viewMode)
            {
                case ViewModes.Chair:
                    matrix.AddRange(matrixProvider.GetDentistMatrixForChairId(viewChairId, start, end));
                    break;
                case ViewModes.Dentist:
                    matrix.AddRange(matrixProvider.GetChairMatrixForDentistId(viewDentistId, start, end));
                    break;
                default:
                    // Reached by the two clinic modes. Each set's first element is its chair, by
                    // how ViewResources builds them, and empty sets are skipped.
                    int[] chairIds = resourceSets.Where(r => r.Length > 0).Select(r => r[0].CalendarResourceId).ToArray();
                    if (chairIds.Length > 0)
                    {
                        foreach (List<PrireRel.General.TimeSlotObject> slots in matrixProvider.GetDentistMatrixForChairIds(chairIds, start, end).Values)
                        {
                            matrix.AddRange(slots.Cast<ICalendarTimeSlot>());
                        }
                    }
                    break;
            }
        }

        /// <summary>
        /// Puts each entry in the columns it belongs to, keeping the selected column (by date and
        /// resources) and the selected entries where they still are.
        /// </summary>
        private void BuildColumns()
        {
            // Captured before the columns are cleared. After a reload the same entry objects are
            // matched again, so they stay selected.
            List<object> selectedTags = columns.SelectMany(c => c.Slots).Where(s => s.Selected).Select(s => s.Tag).ToList();
            DateTime selectedDate = selectedColumn != null ? selectedColumn._Date : currentDate;
            string selectedResources = selectedColumn != null ? ResourceKey(selectedColumn) : null;

            columns.Clear();
            selectedColumn = null;
            List<ICalendarEntry> list = new List<ICalendarEntry>();
            if (entries != null)
            {
                foreach (object obj in entries)
                {
                    if (obj is ICalendarEntry)
                    {
                        list.Add((ICalendarEntry)obj);
                    }
                }
            }
            foreach (DateTime day in days)
            {
                foreach (ICalendarResource[] resources in resourceSets)
                {
                    CalendarColumn column = new CalendarColumn(day, resources);
                    ICalendarResource[] withDate = column.ResourcesWithDate();
                    // Each entry decides for itself whether it belongs to a column, given the
                    // date-first resources and the day. One entry can therefore appear in several
                    // columns. Slots are ordered by start time, which the lane layout in
                    // CalculatePixels relies on.
                    foreach (ICalendarEntry entry in list.Where(e => e.CEIsIncluded(withDate, day)).OrderBy(e => e.CEStartTime.TimeOfDay))
                    {
                        CalendarSlot slot = new CalendarSlot(entry);
                        // A default text of start and end times. The slot format may overwrite it
                        // and the band colour.
                        slot.Text = entry.CEStartTime.ToString("HH:mm") + "-" + entry.CEEndTime.ToString("HH:mm");
                        slot.Selected = selectedTags.Contains(entry);
                        if (slotFormat != null)
                        {
                            slotFormat.Populate(slot);
                        }
                        column.Slots.Add(slot);
                    }
                    columns.Add(column);
                }
            }
            // The first choice is the same date and resource key. Next comes the first column on
            // currentDate, then the first column of all. After moving a week, the old date is
            // gone, so the column for the same weekday is chosen, but on its first resource set.
            selectedColumn = columns.FirstOrDefault(c => c._Date == selectedDate.Date && ResourceKey(c) == selectedResources)
                ?? columns.FirstOrDefault(c => c._Date == currentDate.Date)
                ?? columns.FirstOrDefault();
            // The time selection survives a data change on the same day, but it is dropped when
            // the selected date changes.
            if (selectedColumn == null || selectedColumn._Date != selectedDate.Date)
            {
                selectionStartMinute = -1;
            }
            // Hours must be set after the slots exist, because Dynamic zoom reads them. The pixels
            // depend on the hours, and the details depend on the new selected column.
            SetHours();
            CalculatePixels();
            FillDetails();
        }

        private static string ResourceKey(CalendarColumn column)
        {
            // The type name is part of the key, so a chair and a dentist with the same id give
            // different keys.
            return string.Join(",", column.Resources.Select(r => r.GetType().Name + r.CalendarResourceId).ToArray());
        }

        private void entries_DataListChanged(object sender, DataListChangedEventArgs e)
        {
            // The list can change on another thread, so the rebuild is posted to the control's
            // thread.
            if (InvokeRequired)
            {
                BeginInvoke(new MethodInvoker(BuildColumns));
            }
            else
            {
                BuildColumns();
            }
        }

        private void clipboard_DataObjectsPasted(IEnumerable<DataObject> dataObjects)
        {
            if (InvokeRequired)
            {
                // A paste reloads from the providers rather than only rebuilding, so the new
                // entries are fetched.
                BeginInvoke(new MethodInvoker(Reload));
            }
            else
            {
                Reload();
            }
        }

        #endregion

        #region Geometry

        /// <summary>
        /// The hours shown: the work day, its morning or afternoon, or (Dynamic) the work day
        /// widened to the entries shown.
        /// </summary>
        private void SetHours()
        {
            int start = Config.WorkDayStartHour;
            int end = Config.WorkDayEndHour;
            switch (zoomMode)
            {
                case ZoomModeOptions.Morning:
                    // With a work day of 8 to 16, Morning shows 8 to 12 and Afternoon shows 12 to
                    // 16.
                    end = Math.Min(end, 12);
                    break;
                case ZoomModeOptions.Afternoon:
                    start = Math.Max(start, 12);
                    break;
                case ZoomModeOptions.Dynamic:
                    foreach (CalendarSlot slot in columns.SelectMany(c => c.Slots))
                    {
                        start = Math.Min(start, slot.Entry.CEStartTime.Hour);
                        // Rounds end minutes up to whole hours. An entry from 7:30 to 17:10 gives
                        // start 7 and end (1030+59)/60 = 18. One ending at exactly 17:00 gives 17.
                        end = Math.Max(end, (EndMinute(slot.Entry) + 59) / 60);
                    }
                    break;
            }
            // An empty or reversed range becomes one hour. Afternoon on a work day ending at 10
            // gives 12 to 10, which becomes 12 to 13.
            if (end <= start)
            {
                end = Math.Min(24, start + 1);
                start = end - 1;
            }
            _StartHour = start;
            _EndHour = end;
        }

        private static int StartMinute(ICalendarEntry entry)
        {
            return (int)entry.CEStartTime.TimeOfDay.TotalMinutes;
        }

        /// <summary>
        /// The end as minutes of the day; an entry ending on a later day ends at midnight.
        /// </summary>
        private static int EndMinute(ICalendarEntry entry)
        {
            if (entry.CEEndTime.Date > entry.CEStartTime.Date)
            {
                // This is 1440, which SetHours turns into hour 24 and MinuteY clamps to the grid's
                // bottom.
                return 24 * 60;
            }
            return (int)entry.CEEndTime.TimeOfDay.TotalMinutes;
        }

        private int MinuteY(int minuteOfDay)
        {
            // Minutes outside the shown hours are pinned to the top or bottom row. Before any
            // pixels exist, the header's bottom is returned.
            int minute = Math.Max(0, Math.Min(TotalMinutes, minuteOfDay - _StartHour * 60));
            return MinutePixels.ContainsKey(minute) ? (int)MinutePixels[minute] : HeaderHeight;
        }

        /// <summary>
        /// The grid row (as minutes from _StartHour) at the y pixel.
        /// </summary>
        private int MinuteAt(int y)
        {
            if (TotalMinutes <= 0 || grid.Height <= HeaderHeight)
            {
                return 0;
            }
            float perMinute = (float)(grid.Height - HeaderHeight - 1) / TotalMinutes;
            // With a grid 500 high and a header 40 high, 480 minutes give 0.956 pixels per minute.
            // A y of 200 gives minute 167, snapped down to 165.
            int minute = (int)((y - HeaderHeight) / perMinute);
            minute -= minute % DrawMinuteInterval;
            // The upper clamp leaves room for SelectionTo's extra interval, so a selection never
            // ends past the last hour.
            return Math.Max(0, Math.Min(TotalMinutes - DrawMinuteInterval, minute));
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            // Layout can run before the constructor has created the grid.
            if (grid == null)
            {
                return;
            }
            // With a details list, a control 400 high gives 120 pixels to the list and one 300
            // high gives 100.
            int detailsHeight = detailsList != null ? Math.Min(DetailsHeight, Height / 3) : 0;
            int gridHeight = Math.Max(0, Height - detailsHeight);
            timeLine.Bounds = new Rectangle(0, 0, TimeLineWidth, gridHeight);
            grid.Bounds = new Rectangle(TimeLineWidth, 0, Math.Max(0, Width - TimeLineWidth), gridHeight);
            if (detailsList != null)
            {
                detailsList.Bounds = new Rectangle(0, gridHeight, Width, detailsHeight);
            }
            CalculatePixels();
        }

        /// <summary>
        /// Works out the y pixel of each minute and the bounds of the columns and slots.
        /// </summary>
        private void CalculatePixels()
        {
            MinutePixels.Clear();
            int total = TotalMinutes;
            if (grid == null || total <= 0)
            {
                return;
            }
            // Minute 0 sits at the header's bottom and the last minute at the grid's bottom row.
            // With 480 minutes and a height of 500 over a header of 40, minute 480 lands at 499.
            float perMinute = (float)Math.Max(0, grid.Height - HeaderHeight - 1) / total;
            for (int minute = 0; minute <= total; minute++)
            {
                MinutePixels[minute] = HeaderHeight + (int)(minute * perMinute);
            }

            float width = columns.Count > 0 ? (float)grid.Width / columns.Count : 0;
            for (int i = 0; i < columns.Count; i++)
            {
                CalendarColumn column = columns[i];
                // Edges are rounded from float positions, so the widths add up to the grid width.
                // 600 pixels over 7 columns gives edges at 0, 85, 171 and so on.
                int left = (int)(i * width);
                column.Bounds = new Rectangle(left, 0, (int)((i + 1) * width) - left, grid.Height);

                // Overlapping entries share the column side by side, each in the first lane free
                // at its start.
                List<int> laneEnds = new List<int>();
                int[] lanes = new int[column.Slots.Count];
                for (int s = 0; s < column.Slots.Count; s++)
                {
                    ICalendarEntry entry = column.Slots[s].Entry;
                    // An entry takes the first lane already free at its start. Entries 9:00-10:00
                    // and 9:30-10:30 take lanes 0 and 1, and 10:00-11:00 goes back to lane 0.
                    int lane = laneEnds.FindIndex(end => end <= StartMinute(entry));
                    if (lane < 0)
                    {
                        lane = laneEnds.Count;
                        laneEnds.Add(0);
                    }
                    laneEnds[lane] = EndMinute(entry);
                    lanes[s] = lane;
                }
                // Every slot in the column gets the width of one lane out of the column's highest
                // lane count, less a 4-pixel margin.
                int laneWidth = laneEnds.Count > 0 ? Math.Max(1, (column.Bounds.Width - 4) / laneEnds.Count) : 0;
                for (int s = 0; s < column.Slots.Count; s++)
                {
                    ICalendarEntry entry = column.Slots[s].Entry;
                    int top = MinuteY(StartMinute(entry));
                    int bottom = MinuteY(EndMinute(entry));
                    // At least 2 pixels high, so zero-length entries still show.
                    column.Slots[s].Bounds = new Rectangle(left + 2 + lanes[s] * laneWidth, top, laneWidth - 1, Math.Max(2, bottom - top));
                }
            }
            timeLine.Invalidate();
            grid.Invalidate();
        }

        #endregion

        #region Painting

        private void PaintGrid(Graphics g)
        {
            // Layers are drawn in this order, each over the last: background, availability, time
            // selection, grid lines, slots, headers.
            g.Clear(Color.White);
            int headerHeight = HeaderHeight;
            // Hour lines use the grid colour at half brightness, so they look darker than the
            // interval lines.
            using (Pen hourPen = new Pen(Color.FromArgb(Config.GridColor.R / 2, Config.GridColor.G / 2, Config.GridColor.B / 2)))
            using (Brush headerBrush = new SolidBrush(Config.HeaderColor))
            using (Brush selectionBrush = new SolidBrush(Config.SelectionColor))
            using (Brush matrixBrush = new SolidBrush(Config.AvailabilityBackgroundColor))
            using (Pen selectedPen = new Pen(Config.SelectedColor, 2))
            {
                for (int i = 0; i < columns.Count; i++)
                {
                    CalendarColumn column = columns[i];
                    Rectangle bounds = column.Bounds;
                    Color[] colors = Config.ColorsUnselected;
                    // All columns of one day share a colour, cycling through the list. With three
                    // colours, day index 4 uses colour 1.
                    using (Brush back = new SolidBrush(colors[days.IndexOf(column._Date) % colors.Length]))
                    {
                        g.FillRectangle(back, bounds.X, headerHeight, bounds.Width, bounds.Height - headerHeight);
                    }

                    foreach (ICalendarTimeSlot slot in matrix.Where(m => IsInColumn(m, column)))
                    {
                        int top = MinuteY((int)slot.StartTime.TimeOfDay.TotalMinutes);
                        // The slot's Length is in minutes from its start.
                        int bottom = MinuteY((int)slot.StartTime.TimeOfDay.TotalMinutes + slot.Length);
                        g.FillRectangle(matrixBrush, bounds.X, top, bounds.Width, bottom - top);
                    }

                    if (column == selectedColumn && selectionStartMinute >= 0)
                    {
                        // The selection is stored relative to _StartHour, so it is turned back
                        // into minutes of the day.
                        int top = MinuteY(_StartHour * 60 + SelectionFrom);
                        int bottom = MinuteY(_StartHour * 60 + SelectionTo);
                        g.FillRectangle(selectionBrush, bounds.X, top, bounds.Width, bottom - top);
                    }

                    for (int minute = 0; minute < TotalMinutes; minute += DrawMinuteInterval)
                    {
                        int y = (int)MinutePixels[minute];
                        // One line per interval. Whole hours use the darker pen.
                        g.DrawLine(minute % 60 == 0 ? hourPen : PenGrid, bounds.X, y, bounds.Right, y);
                    }

                    // Narrow columns show only the coloured blocks.
                    bool showText = bounds.Width >= Config.ColumnWidthBeforeColorOnly;
                    foreach (CalendarSlot slot in column.Slots)
                    {
                        using (Brush band = new SolidBrush(slot.BandColor))
                        {
                            g.FillRectangle(band, slot.Bounds);
                        }
                        g.DrawRectangle(slot.Selected ? selectedPen : Pens.Gray, slot.Bounds);
                        if (showText && slot.Text.Length > 0)
                        {
                            g.DrawString(slot.Text, Config.CalendarFontSlot, Brushes.Black, slot.Bounds);
                        }
                    }

                    Rectangle header = new Rectangle(bounds.X, 0, bounds.Width, headerHeight);
                    g.FillRectangle(headerBrush, header);
                    // The selected column's title is drawn in the selection colour.
                    g.DrawString(ColumnTitle(column), Config.CalendarFontGeneral, column == selectedColumn ? new SolidBrush(Config.SelectedColor) : Brushes.Black, header);
                    g.DrawLine(hourPen, bounds.X, 0, bounds.X, bounds.Bottom);
                }
                g.DrawLine(hourPen, 0, headerHeight, grid.Width, headerHeight);
            }
        }

        private static bool IsInColumn(ICalendarTimeSlot slot, CalendarColumn column)
        {
            // A matrix slot shows in a column only on the same date. A chair must match PrimaryId
            // and a dentist must match SecondaryId, and other resource types do not filter.
            if (slot.StartTime.Date != column._Date)
            {
                return false;
            }
            foreach (ICalendarResource resource in column.Resources)
            {
                if (resource is PrireRel.General.ChairObject && resource.CalendarResourceId != slot.PrimaryId)
                {
                    return false;
                }
                if (resource is PrireRel.General.DentistObject && resource.CalendarResourceId != slot.SecondaryId)
                {
                    return false;
                }
            }
            return true;
        }

        private string ColumnTitle(CalendarColumn column)
        {
            // Each span mode has its own setting for showing the weekday name.
            bool dayNames = spanMode == SpanModeOptions.Week ? Config.ColumnShowDayNamesWeek
                : spanMode == SpanModeOptions.Month ? Config.ColumnShowDayNamesMonth : Config.ColumnShowDayNamesDay;
            string title = column._Date.ToString(dayNames ? "ddd dd-MM" : "dd-MM");
            string names = string.Join(", ", column.Resources.Select(r => r.CalendarResourceName).ToArray());
            // Date and resource names take the two lines that HeaderHeight leaves room for.
            return names.Length > 0 ? title + "\n" + names : title;
        }

        #endregion

        #region Selection and commands

        private int SelectionFrom
        {
            get { return Math.Min(selectionStartMinute, selectionEndMinute); }
        }

        private int SelectionTo
        {
            // Works for drags in either direction and covers the last row. A click at minute 60
            // dragged up to 30 gives 30 to 75.
            get { return Math.Max(selectionStartMinute, selectionEndMinute) + DrawMinuteInterval; }
        }

        private CalendarColumn ColumnAt(int x)
        {
            return columns.FirstOrDefault(c => x >= c.Bounds.Left && x < c.Bounds.Right);
        }

        private void SelectColumn(CalendarColumn column)
        {
            if (column == selectedColumn)
            {
                return;
            }
            selectedColumn = column;
            // currentDate follows the clicked column, so a later Reload keeps that day. The time
            // selection is not cleared here.
            currentDate = column._Date;
            foreach (CalendarSlot slot in columns.SelectMany(c => c.Slots))
            {
                slot.Selected = false;
            }
            FillDetails();
            if (SelectedColumnChanged != null)
            {
                SelectedColumnChanged(column);
            }
        }

        private void grid_MouseDown(MouseEventArgs e)
        {
            CalendarColumn column = ColumnAt(e.X);
            if (column == null)
            {
                return;
            }
            grid.Focus();
            SelectColumn(column);
            // Clicks in the header never hit a slot. LastOrDefault picks the slot drawn last,
            // which is the one on top.
            CalendarSlot hit = e.Y < HeaderHeight ? null : column.Slots.LastOrDefault(s => s.Bounds.Contains(e.Location));
            if (hit != null)
            {
                if ((ModifierKeys & Keys.Control) != 0)
                {
                    hit.Selected = !hit.Selected;
                }
                else if (!hit.Selected || e.Button == MouseButtons.Left)
                {
                    foreach (CalendarSlot slot in column.Slots)
                    {
                        slot.Selected = slot == hit;
                    }
                }
                // Clicking a slot removes the time selection, so Create and Paste fall back to the
                // start of the hours.
                selectionStartMinute = -1;
            }
            else if (e.Y >= HeaderHeight)
            {
                int minute = MinuteAt(e.Y);
                // A right click inside the time selection keeps it for the context menu.
                if (e.Button == MouseButtons.Left || selectionStartMinute < 0 || minute < SelectionFrom || minute >= SelectionTo)
                {
                    foreach (CalendarSlot slot in column.Slots)
                    {
                        slot.Selected = false;
                    }
                    selectionStartMinute = minute;
                    selectionEndMinute = minute;
                }
                // Only the left button starts a drag that grid_MouseMove extends.
                selecting = e.Button == MouseButtons.Left;
            }
            SyncDetailsSelection();
            grid.Invalidate();
        }

        private void grid_MouseMove(MouseEventArgs e)
        {
            if (selecting)
            {
                selectionEndMinute = MinuteAt(e.Y);
                grid.Invalidate();
            }
        }

        private void grid_MouseUp(MouseEventArgs e)
        {
            selecting = false;
        }

        private void grid_DoubleClick(Point location)
        {
            CalendarColumn column = ColumnAt(location.X);
            if (column == null)
            {
                return;
            }
            // A double click on a date heading of the week or month opens that day.
            if (location.Y < HeaderHeight)
            {
                if (spanMode != SpanModeOptions.Day)
                {
                    // currentDate is set before the mode changes, so the reload that SpanMode
                    // triggers opens on this day.
                    currentDate = column._Date;
                    SpanMode = SpanModeOptions.Day;
                }
                return;
            }
            // A double click edits when any slot is selected, in any column. Otherwise it creates.
            if (SelectedDataObjects().Length > 0)
            {
                InvokeEdit();
            }
            else
            {
                InvokeCreate();
            }
        }

        private void grid_KeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Delete)
            {
                InvokeDelete();
            }
            else if (e.Control && e.KeyCode == Keys.C)
            {
                Copy();
            }
            else if (e.Control && e.KeyCode == Keys.X)
            {
                Cut();
            }
            else if (e.Control && e.KeyCode == Keys.V)
            {
                Paste();
            }
        }

        /// <summary>
        /// The entries of the selected slots, each once.
        /// </summary>
        public DataObject[] SelectedDataObjects()
        {
            // Distinct removes an entry shown in several columns. Tags that are not data objects
            // are dropped.
            return columns.SelectMany(c => c.Slots).Where(s => s.Selected).Select(s => s.Tag).OfType<DataObject>().Distinct().ToArray();
        }

        /// <summary>
        /// Asks the callers to create an entry on the selected column, over the selected time or,
        /// with none, at the start of the hours shown with no length.
        /// </summary>
        public void InvokeCreate()
        {
            CalendarColumn column = selectedColumn ?? columns.FirstOrDefault();
            if (column == null || Create == null)
            {
                return;
            }
            // With _StartHour 8 and a selection from 30 to 75, Create receives 8:30 to 9:15.
            // Without a selection the start and end are equal.
            DateTime start = column._Date.AddHours(_StartHour);
            DateTime end = start;
            // A selection on another column is never used, only one on the column being created
            // on.
            if (column == selectedColumn && selectionStartMinute >= 0)
            {
                end = start.AddMinutes(SelectionTo);
                start = start.AddMinutes(SelectionFrom);
            }
            Create(start, end, column.ResourcesWithDate());
        }

        public void InvokeEdit()
        {
            DataObject[] selected = SelectedDataObjects();
            if (selected.Length > 0 && Edit != null)
            {
                Edit(selected);
            }
        }

        public void InvokeDelete()
        {
            DataObject[] selected = SelectedDataObjects();
            if (selected.Length > 0 && Delete != null)
            {
                Delete(selected);
            }
        }

        private void Copy()
        {
            DataObject[] selected = SelectedDataObjects();
            if (clipboard != null && selected.Length > 0)
            {
                clipboard.Copy(selected);
            }
        }

        private void Cut()
        {
            DataObject[] selected = SelectedDataObjects();
            if (clipboard != null && selected.Length > 0)
            {
                clipboard.Cut(selected);
            }
        }

        /// <summary>
        /// Pastes the clipboard on the selected column at the selected time (or the start of the
        /// hours shown).
        /// </summary>
        private void Paste()
        {
            if (clipboard == null || clipboard.Count == 0 || selectedColumn == null)
            {
                return;
            }
            // The weekend flags let the clipboard see which days the calendar shows.
            DateTime at = selectedColumn._Date.AddHours(_StartHour).AddMinutes(selectionStartMinute >= 0 ? SelectionFrom : 0);
            clipboard.Paste(at, selectedColumn.ResourcesWithDate(), Config.ShowSaturday, Config.ShowSunday);
        }

        private void menu_Popup(object sender, EventArgs e)
        {
            // Rebuilt on each popup, so the enabled states and the singular or plural names match
            // the current selection.
            menu.MenuItems.Clear();
            int count = SelectedDataObjects().Length;
            string names = count == 1 ? entryName : entryNamePlural;
            menu.MenuItems.Add("Opret " + entryName, delegate { InvokeCreate(); });
            menu.MenuItems.Add("Rediger " + names, delegate { InvokeEdit(); }).Enabled = count > 0;
            menu.MenuItems.Add("Slet " + names, delegate { InvokeDelete(); }).Enabled = count > 0;
            if (clipboard != null)
            {
                menu.MenuItems.Add("-");
                menu.MenuItems.Add("Kopier", delegate { Copy(); }).Enabled = count > 0;
                menu.MenuItems.Add("Klip", delegate { Cut(); }).Enabled = count > 0;
                menu.MenuItems.Add("Indsæt", delegate { Paste(); }).Enabled = clipboard.Count > 0 && selectedColumn != null;
            }
        }

        private void FillDetails()
        {
            if (detailsList == null)
            {
                return;
            }
            // Filling the list raises its selection events, and the guard stops them from clearing
            // the slots' Selected flags.
            syncingDetails = true;
            try
            {
                detailsList.Populate(selectedColumn != null ? selectedColumn.Slots.Select(s => s.Tag).ToList() : new List<object>(), detailsFormat);
            }
            finally
            {
                syncingDetails = false;
            }
            SyncDetailsSelection();
        }

        private void SyncDetailsSelection()
        {
            if (detailsList == null || selectedColumn == null)
            {
                return;
            }
            syncingDetails = true;
            try
            {
                foreach (ListViewItem item in detailsList.Items)
                {
                    // Rows and slots are matched by reference to the same tag object.
                    item.Selected = selectedColumn.Slots.Any(s => s.Selected && s.Tag == item.Tag);
                }
            }
            finally
            {
                syncingDetails = false;
            }
        }

        private void detailsList_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Skips changes that this control made itself, and skips when there is no column to
            // reflect them in.
            if (syncingDetails || selectedColumn == null)
            {
                return;
            }
            ArrayList selected = detailsList.SelectedObjects;
            foreach (CalendarSlot slot in selectedColumn.Slots)
            {
                slot.Selected = selected.Contains(slot.Tag);
            }
            grid.Invalidate();
        }

        private void detailsList_DoubleClick(object sender, EventArgs e)
        {
            InvokeEdit();
        }

        #endregion

        /// <summary>
        /// The drawing surface of the columns; it hands painting, mouse and keys to the calendar.
        /// </summary>
        private class CalendarGrid : Control
        {
            private ControlCalendar calendar;

            public CalendarGrid(ControlCalendar Calendar)
            {
                calendar = Calendar;
                // Double buffered and painted only by this control. It repaints on resize and can
                // take the focus that grid_MouseDown gives it, so the Delete and Ctrl key
                // shortcuts reach grid_KeyDown.
                SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
                TabStop = true;
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                calendar.PaintGrid(e.Graphics);
            }

            protected override void OnMouseDown(MouseEventArgs e)
            {
                // The base handler runs first, so the usual mouse events fire before the calendar
                // changes its selection.
                base.OnMouseDown(e);
                calendar.grid_MouseDown(e);
            }

            protected override void OnMouseMove(MouseEventArgs e)
            {
                base.OnMouseMove(e);
                calendar.grid_MouseMove(e);
            }

            protected override void OnMouseUp(MouseEventArgs e)
            {
                base.OnMouseUp(e);
                calendar.grid_MouseUp(e);
            }

            protected override void OnMouseDoubleClick(MouseEventArgs e)
            {
                base.OnMouseDoubleClick(e);
                calendar.grid_DoubleClick(e.Location);
            }

            protected override void OnKeyDown(KeyEventArgs e)
            {
                base.OnKeyDown(e);
                calendar.grid_KeyDown(e);
            }
        }
    }
}
