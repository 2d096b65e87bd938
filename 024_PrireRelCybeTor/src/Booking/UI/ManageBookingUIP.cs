/*
 * Runs the appointment window that creates or edits one booking. startFunction wires the
 * ManageBookingControl's events, reads the launch arguments and calls Init, which fills the combo
 * boxes, picks a clinic and, for an existing booking, copies it onto the form through
 * SetValuesOnForm. The time slot buttons send a criteria object to the reservations API. A single
 * result is applied directly; several are offered in a list, and extra picks open further copies
 * of this window. Saving validates the controls, builds a request in CreateBookingRequest, posts
 * or puts it, then reloads the booking and may show warnings or send notifications. The two
 * sibling lists let a new booking be repeated for siblings, or let bookings be joined to sibling
 * bookings, when the booking type allows it.
 */
namespace PrireRel.CybeTor.Booking.UI
{
  using System;
  using System.Collections.Generic;
  using System.Linq;
  using log4net;
  using System.Windows.Forms;
  using PrireRel.General;
  using PrireRel.Data;
  using PrireRel.CybeTor.Booking.DL;
  using PrireRel.CybeTor.Clinic.DL;
  using PrireRel.CybeTor.Data;
  using PrireRel.Data.Filters;
  using PrireRel.CybeTor.Dentist.DL;
  using PrireRel.CybeTor.FamilyMember.DL;
  using PrireRel.CybeTor.Framework;
  using PrireRel.CybeTor.Patient.BM;
  using PrireRel.CybeTor.Patient.DL;
  using PrireRel.CybeTor.Controls;
  using SolteqCare.Api.Client.Api;
  using SolteqCare.Api.Client.Model;
  using static PrireRel.Configuration.Statics;
  using PrireRel.CybeTor.Journal;
  using BookingObject = PrireRel.CybeTor.Booking.DL.BookingObject;
  using ClinicObject = PrireRel.CybeTor.Clinic.DL.ClinicObject;
  using DentistObject = PrireRel.CybeTor.Dentist.DL.DentistObject;
  using SiblingBooking = PrireRel.CybeTor.Booking.DL.SiblingBooking;
  using Statics = PrireRel.CybeTor.Framework.Statics;
  using DataObject = PrireRel.Data.DataObject;
  using TimeSlotCriteria = SolteqCare.Api.Client.Model.TimeSlotCriteria;

  /// <summary>
  /// All state for one open appointment window lives in this instance. A null _BDO marks a new
  /// booking, and most handlers branch on that through IsNewBooking.
  /// </summary>
  public class ManageBookingUIP : BlankContextUIPBase
  {
    private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    /// <summary>
    /// Created in startFunction and read by every handler and helper, so none of them may run
    /// before startFunction.
    /// </summary>
    private ManageBookingControl ctrl;

    private const string CONST_ARG_PATIENTOBJECT = "patientObject";
    private const string CONST_ARG_DENTISTOBJECT = "dentistObject";
    private const string CONST_ARG_DENTISTID = "dentistId";
    private const string CONST_ARG_BOOKINGOBJECT = "bookingObject";
    private const string CONST_ARG_ENDTIME = "endTime";
    private const string CONST_ARG_CLINICOBJECT = "clinicObject";
    private const string CONST_ARG_CHAIROBJECT = "chairObject";
    private const string CONST_ARG_CHAIRID = "chairId";
    private const string CONST_ARG_DATE = "date";
    private const string CONST_ARG_STARTTIME = "startTime";
    private const string CONST_ARG_DURATION = "duration";
    private const string CONST_ARG_BOOKINGTYPEID = "bookingTypeId";
    private const string CONST_ARG_BOOKINGSTATUSID = "bookingStatusId";
    private const string CONST_ARG_POSITION_TOP = "positionTop";
    private const string CONST_ARG_POSITION_LEFT = "positionLeft";
    /// <summary>
    /// validateBookingBeforeUpdate compares the stored old status with this value. When the old
    /// status is at or above it, changing the start or end time needs a confirmation.
    /// </summary>
    private const int BOOKING_STATUS_WARN_ON_DATE_CHANGE = 400;
    /// <summary>
    /// Init writes this value to the duration box before loading anything. SetBookingType treats a
    /// duration different from it as a sign that the form already holds values, so changing this
    /// constant changes when its defaults prompt appears.
    /// </summary>
    public const string DEFAULT_DURATION_VALUE = "5";  

    private PatientObject patient;
    private BookingObject booking;
    /// <summary>
    /// Set only when a duration launch argument was applied. It stops SetBookingType from
    /// overwriting that duration with the booking type's default.
    /// </summary>
    private bool LockDuration = false;
    /// <summary>
    /// Set by guiWatcher1_ContentChanged when a patient-tab control other than booking text or
    /// notes changes. It makes CreateBookingRequest send no sibling bookings for an update and
    /// makes validateBookingBeforeUpdate uncheck them. SaveBooking resets it after a successful
    /// save.
    /// </summary>
    private bool disconnectSiblingsBookings = false;
    private ClinicObject _DefaultClinic;
    /// <summary>
    /// The three old values are captured in Init only for an existing booking and are read by
    /// validateBookingBeforeUpdate. For a new booking the status stays null, and lifted comparisons
    /// against null are false, so the status checks do not fire.
    /// </summary>
    private int? _OldBookingStatus;
    private DateTime _OldBookingStarttime;
    private DateTime _OldBookingEndtime;
    /// <summary>
    /// Filled by LookupPatientName when a patient was found for the typed CPR. validateForm asks
    /// for confirmation when a CPR is typed but this is still empty.
    /// </summary>
    private string RetrievedCpr = "";
    /// <summary>
    /// _Dentists holds every dentist loaded for the current clinic by InitComboBoxDentist.
    /// _OtherDentists holds the extra dentists; after the dialog in ButtonMoreDentists_Click it
    /// also holds the primary dentist, which CreateBookingRequest filters out again.
    /// </summary>
    internal List<DentistObject> _Dentists = new List<DentistObject>();
    internal List<DentistObject> _OtherDentists = new List<DentistObject>();
    internal List<ChairObject> _OtherChairs = new List<ChairObject>();
    /// <summary>
    /// Chairs of the selected clinic, or every chair when no clinic is set, refreshed by
    /// InitComboBoxChair. FindTimeSlots, ButtonMoreChairs_Click and UpdateBookingWithTimeslot read
    /// it.
    /// </summary>
    private DataList _ChairList;
    /// <summary>
    /// Time-of-day gap between start and meeting time, null until SetValuesOnForm or the meeting
    /// picker handler sets it. The start picker handler uses it to move the meeting time along with
    /// the start. Example: an offset of 15 minutes and a new start of 11:00 give a meeting time of
    /// 10:45.
    /// </summary>
    private TimeSpan? StartTimeMeetingTimeOffset = null;
    /// <summary>
    /// Window position from the launch arguments. It is applied once, in WrapperWindow_Shown.
    /// </summary>
    private int? preferredPositionTop = null;
    private int? preferredPositionLeft = null;
    private const int PRINTED_TIME_STATUS_CUT_VALUE = 300;
    /// <summary>
    /// ButtonFindPatient_Click asks the search screen to search at once only when the name has at
    /// least 3 characters or the CPR has at least 6. Example: name "Al" and CPR "12345" give
    /// doSearch false.
    /// </summary>
    private const int MIN_CHARS_IN_NAME_BEFORE_SEARCH = 3;
    private const int MIN_CHARS_IN_CPR_BEFORE_SEARCH = 6;
    private ReservationsApi _reservationApi;
    private TandBookingApi _tandBookingApi;
    /// <summary>
    /// Kept in a field so FormGenericListDialogClosed can read the selection after FindTimeSlots
    /// has returned, including when the dialog closes through a callback.
    /// </summary>
    private PrireRel.CybeTor.Controls.FormGenericListDialog formGenericListDialog;
    /// <summary>
    /// True while a mouse button is held down over the sibling bookings list. During that time
    /// ListViewSiblingsBookingsOnItemCheck keeps each item's current check state.
    /// </summary>
    private bool inhibitAutoCheckSiblingsBookingsListView = false;
    /// <summary>
    /// A title set before the wrapper window exists is stored here. OnUIPActivated applies it on
    /// the first activation, which uipActivatedFirstTime tracks.
    /// </summary>
    private string firstWindowsTitle = null;
    private bool uipActivatedFirstTime = false;

    public ManageBookingUIP()
    {
      // ListViewSiblingsBookingsOnItemActivate and OpenNewBookingsForEditInBackground launch the
      // same ID to open further copies of this window.
      FunctionID = "M212";
      FunctionName = "Aftale";
    }

    public override void startFunction()
    {
      startFunction(null);
    }

    /// <summary>
    /// The order of the steps matters. Handlers are wired first, arguments that identify objects
    /// are read into locals, and Init fills the form. Time, duration, type and status arguments are
    /// applied after Init so they override its defaults. The change watcher is subscribed last and
    /// IsDirty cleared, so none of this setup counts as a user edit.
    /// </summary>
    public override void startFunction(FunctionArguments args)
    {
      ctrl = new ManageBookingControl();
      MainControl = ctrl;
      DentistObject _DefaultDentist = null;
      ChairObject _DefaultChair = null;
      ClinicObject defaultClinic = null;
      // Both API clients are built from the same configuration object returned by
      // GetConfiguration.
      _reservationApi = new ReservationsApi(SolteqCareApiConfiguration.GetConfiguration());
      _tandBookingApi = new TandBookingApi(SolteqCareApiConfiguration.GetConfiguration());
      this.ctrl.ButtonMoreDentists.Click += new EventHandler(ButtonMoreDentists_Click);
      ctrl.ControlClinicSelector1.ClinicChanged += new ClinicSelector.ClinicChangedEventHandler(ControlClinicSelector1_ClinicChanged);
      this.ctrl.DateTimePickerStartTime.ValueChanged += new EventHandler(DateTimePickerStartTime_ValueChanged);
      this.ctrl.DateTimePickerMeetingTime.ValueChanged += new EventHandler(DateTimePickerMeetingTime_ValueChanged);
      this.ctrl.ButtonFindMoreTimeSlots.Click += new EventHandler(ButtonFindMoreTimeSlots_Click);
      this.ctrl.ButtonFindFirstTimeSlot.Click += new EventHandler(ButtonFindFirstTimeSlot_Click);
      this.ctrl.ComboBoxBookingType.SelectedIndexChanged += new EventHandler(ComboBoxBookingType_SelectedIndexChanged);
      this.ctrl.TextBoxCpr.TextChanged += new EventHandler(TextBoxCpr_TextChanged);
      this.ctrl.ButtonCloneBooking.Click += new EventHandler(ButtonCloneBooking_Click);
      this.ctrl.ButtonMoreChairs.Click += new EventHandler(ButtonMoreChairs_Click);
      this.ctrl.ComboBoxChair.SelectedIndexChanged += new EventHandler(ComboBoxChair_SelectedIndexChanged);
      this.ctrl.ComboBoxDentist.SelectedIndexChanged += new EventHandler(ComboBoxDentist_SelectedIndexChanged);
      this.ctrl.TextBoxCpr.KeyDown += new KeyEventHandler(TextBoxPatientCprAndName_KeyDown);
      this.ctrl.TextBoxPatientName.KeyDown += new KeyEventHandler(TextBoxPatientCprAndName_KeyDown);
      this.ctrl.ComboBoxBookingType.KeyDown += new KeyEventHandler(ComboBoxBookingType_KeyDown);
      this.ctrl.listViewSiblings.ItemChecked += new ItemCheckedEventHandler(listView_ItemChecked);
      this.ctrl.listViewSiblingsBookings.ItemActivate += ListViewSiblingsBookingsOnItemActivate;
      this.ctrl.listViewSiblingsBookings.ItemChecked += new ItemCheckedEventHandler(listView_ItemChecked);
      // These two lambdas bracket a mouse press on the sibling bookings list. They set and clear
      // the flag read by ListViewSiblingsBookingsOnItemCheck.
      this.ctrl.listViewSiblingsBookings.MouseDown += (sender, eventArgs) => { inhibitAutoCheckSiblingsBookingsListView = true; };
      this.ctrl.listViewSiblingsBookings.MouseUp += (sender, eventArgs) => { inhibitAutoCheckSiblingsBookingsListView = false; };
      this.ctrl.listViewSiblingsBookings.ItemCheck += ListViewSiblingsBookingsOnItemCheck;
      this.ctrl.TabControlEntity.Selecting += TabControlEntityOnSelecting;

      MenuItemEscapeKey = new CommandBase();
      MenuItemEscapeKey.Click += new EventHandler(OnEscape);

      // For each key, a missing key is ignored, while a key present with a null value throws
      // ApplicationException, which aborts startup.
      if (args != null)
      {
        if (args.Contains(CONST_ARG_BOOKINGOBJECT))
        {
          booking = (BookingObject)args[CONST_ARG_BOOKINGOBJECT];
          if (booking == null)
          {
            throw new ApplicationException("The bookingObject provided in args was null");
          }
        }
        if (args.Contains(CONST_ARG_DENTISTOBJECT))
        {
          _DefaultDentist = (DentistObject)args[CONST_ARG_DENTISTOBJECT];
          if (_DefaultDentist == null)
          {
            throw new ApplicationException("The dentistObject provided in args was null");
          }
        }
        // Read after dentistObject, so when both keys are given the dentist looked up by ID wins.
        // The same holds for chairId over chairObject.
        if (args.Contains(CONST_ARG_DENTISTID))
        {
          object dentistId = args[CONST_ARG_DENTISTID];
          if (dentistId == null)
          {
            throw new ApplicationException("The dentistId provided in args was null");
          }
          else
          {
            _DefaultDentist = (DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(dentistId.ToString());
            if (_DefaultDentist == null)
            {
              throw new ApplicationException("The dentistId provided in args could not be resolved to a dentist.");
            }
          }
        }
        if (args.Contains(CONST_ARG_PATIENTOBJECT))
        {
          patient = (PatientObject)args[CONST_ARG_PATIENTOBJECT];
          if (patient == null)
          {
            throw new ApplicationException("The patientObject provided in args was null");
          }
        }
        if (args.Contains(CONST_ARG_CLINICOBJECT))
        {
          defaultClinic = (ClinicObject)args[CONST_ARG_CLINICOBJECT];
          if (defaultClinic == null)
          {
            throw new ApplicationException("The clinicObject provided in args was null");
          }
        }
        if (args.Contains(CONST_ARG_CHAIROBJECT))
        {
          _DefaultChair = (ChairObject)args[CONST_ARG_CHAIROBJECT];
          if (_DefaultChair == null)
          {
            throw new ApplicationException("The chairObject provided in args was null");
          }
        }
        if (args.Contains(CONST_ARG_CHAIRID))
        {
          object chairId = args[CONST_ARG_CHAIRID];
          if (chairId == null)
          {
            throw new ApplicationException("The chairId provided in args was null");
          }
          else
          {
            _DefaultChair = (ChairObject)DataManagerFactory.ChairDataManager.GetObjectByID(chairId.ToString());
            if (_DefaultChair == null)
            {
              throw new ApplicationException("The chairId provided in args could not be resolved to a chair.");
            }
          }
        }
        // Each position is unboxed with an int cast, so the argument must be a boxed int.
        // OpenNewBookingsForEditInBackground passes int arithmetic results.
        if (args.Contains(CONST_ARG_POSITION_TOP))
        {
          preferredPositionTop = (int)args[CONST_ARG_POSITION_TOP];
        }
        if (args.Contains(CONST_ARG_POSITION_LEFT))
        {
          preferredPositionLeft = (int)args[CONST_ARG_POSITION_LEFT];
        }
      }

      // Both mirror handlers are wired before Init, so Init's write of the default duration to
      // TextBoxDuration also reaches TextBoxDurationFind.
      this.ctrl.TextBoxDuration.TextChanged += new EventHandler(TextBoxDuration_TextChanged);
      this.ctrl.TextBoxDurationFind.TextChanged += new EventHandler(TextBoxDuationFind_TextChanged);
      this.Init(this.booking, this.patient, _DefaultChair, _DefaultDentist, defaultClinic);
      this.ctrl.ButtonCancel.Click += new EventHandler(this.buttonCancel_Click);
      this.ctrl.ButtonOk.Click += new EventHandler(this.buttonOk_Click);
      this.ctrl.ButtonSavePrint.Click += new EventHandler(this.ButtonSavePrint_Click);
      this.ctrl.ButtonNotificationHistory.Click += new EventHandler(this.ButtonNotificationHistory_Click);
      this.ctrl.ButtonFindPatient.Click += new EventHandler(ButtonFindPatient_Click);

      if (args != null)
      {
        // An end time sets both the date picker and the start picker. If a startTime argument is
        // also given, it overwrites the start picker below.
        if (args.Contains(CONST_ARG_ENDTIME))
        {
          DateTime endTime = (DateTime)args[CONST_ARG_ENDTIME];
          this.ctrl.DateTimePickerDate.Value = endTime;
          this.ctrl.DateTimePickerStartTime.Value = endTime;
        }
        if (args.Contains(CONST_ARG_DATE))
        {
          object date = args[CONST_ARG_DATE];
          if (date == null)
          {
            throw new ApplicationException("The date provided in args was null");
          }
          else
          {
            // A value that is not a DateTime only logs a warning, and the picker keeps the value
            // Init gave it.
            try
            {
              DateTime dt = (DateTime)date;
              this.ctrl.DateTimePickerDate.Value = dt;
            }
            catch(Exception ex)
            {
              log.Warn("The date provided in args with a value of: " + date + " could not be converted to a valid date", ex);
            }
          }
        }
        if (args.Contains(CONST_ARG_STARTTIME))
        {
          object startTime = args[CONST_ARG_STARTTIME];
          if (startTime == null)
          {
            throw new ApplicationException("The startTime provided in args was null");
          }
          else
          {
            try
            {
              DateTime dt = (DateTime)startTime;
              this.ctrl.DateTimePickerStartTime.Value = dt;
            }
            catch (Exception ex)
            {
              log.Warn("The startTime provided in args with a value of: " + startTime + " could not be converted to a valid date", ex);
            }
          }
        }
        if (args.Contains(CONST_ARG_DURATION))
        {
          object duration = args[CONST_ARG_DURATION];
          if (duration == null)
          {
            throw new ApplicationException("The duration provided in args was null");
          }
          else
          {
            try
            {
              double val = (double)duration;
              this.ctrl.TextBoxDurationFind.Text = val.ToString();
              this.ctrl.TextBoxDuration.Text = val.ToString();
              this.LockDuration = true;
            }
            catch (Exception ex)
            {
              log.Warn("The duration provided in args with a value of: " + duration + " could not be converted to a valid number", ex);
            }
          }
        }
        // The type and status are selected only when the combo contains that value; otherwise the
        // argument is ignored. Selecting a type raises SelectedIndexChanged and so runs
        // SetBookingType.
        if (args.Contains(CONST_ARG_BOOKINGTYPEID))
        {
          int bookingTypeId = (int)args[CONST_ARG_BOOKINGTYPEID];
          if (this.ctrl.ComboBoxBookingType.ContainsValue(bookingTypeId.ToString()))
          {
            this.ctrl.ComboBoxBookingType.SelectedValue = bookingTypeId.ToString();
          }
        }
        if (args.Contains(CONST_ARG_BOOKINGSTATUSID))
        {
          int bookingStatusId = (int)args[CONST_ARG_BOOKINGSTATUSID];
          if (this.ctrl.ComboBoxStatus.ContainsValue(bookingStatusId.ToString()))
          {
            this.ctrl.ComboBoxStatus.SelectedValue = bookingStatusId.ToString();
          }
        }
      }

      this.ctrl.labelSiblingBookingNotAvailable.BringToFront();
      this.ctrl.labelSiblingNotAvailable.BringToFront();

      // Refreshes the sibling labels and button captions once all arguments have been applied.
      visualizeSiblingMultiBook();

      ctrl.guiWatcher1.ContentChanged += new System.EventHandler(guiWatcher1_ContentChanged);

      IsDirty = false;
    }

    /// <summary>
    /// Keeps an item's current check state whenever the mouse-press flag is set.
    /// </summary>
    private void ListViewSiblingsBookingsOnItemCheck(object sender, ItemCheckEventArgs e)
    {
      if (inhibitAutoCheckSiblingsBookingsListView)
        e.NewValue = e.CurrentValue;
    }

    /// <summary>
    /// During Selecting, SelectedTab is still the tab being left. The booking text turns read-only
    /// when the user leaves the sibling bookings tab and writable again on any other tab switch.
    /// </summary>
    private void TabControlEntityOnSelecting(object sender, TabControlCancelEventArgs e)
    {
      ctrl.TextBoxBookingText.ReadOnly = ((TabControl)sender).SelectedTab==ctrl.tabPageSiblingsBookings;
    }

    /// <summary>
    /// Opens the activated sibling booking in a new copy of this window. It reads the first
    /// selected item, whose Tag must be a SiblingBooking, and reloads that booking by its
    /// BookingId.
    /// </summary>
    private void ListViewSiblingsBookingsOnItemActivate(object sender, EventArgs e)
    {
      var siblingBooking = ((ListView)sender).SelectedItems[0].Tag as SiblingBooking;
      var bookingObject = (BookingObject)DataManagerFactory.BookingDataManager.GetObjectByID(siblingBooking.BookingId.ToString());
      Statics.UIPLinker.LaunchUIP(new LaunchFunctionEventAgrs(
          "M212", new FunctionArguments {
            { CONST_ARG_BOOKINGOBJECT, bookingObject }
          })
      );
    }

    /// <summary>
    /// A new booking is one with no loaded BookingObject. Cloning clears _BDO, so a cloned form
    /// also counts as new.
    /// </summary>
    public bool IsNewBooking
    {
      get
      {
        return _BDO == null;
      }
    }

    /// <summary>
    /// Assigning this property also refreshes the sibling labels, enables the clone button only
    /// when a booking is set and retitles the window. Init, SaveBooking and
    /// ButtonCloneBooking_Click all rely on these side effects.
    /// </summary>
    public BookingObject _BDO
    {
      get { return booking; }
      set
      {
        booking = value;
        visualizeSiblingMultiBook();
        this.ctrl.ButtonCloneBooking.Enabled = (booking != null);

        if (value != null)
        {
          this.SetTitle("Egen aftale (" + _BDO.BookingId.ToString() + ")");
        }
        else
        {
          this.SetTitle("Ny aftale");
        }
      }
    }

    /// <summary>
    /// Passes true so SaveBooking sends notifications. The saved booking is returned only when the
    /// caller asked for a callback, and the window completes only when the save returned true.
    /// </summary>
    private void ButtonSavePrint_Click(Object sender, EventArgs e)
    {
      if (this.SaveBooking(true))
      {
        FunctionCompleteEventArgs returnValues = new FunctionCompleteEventArgs();
        returnValues.CompletionStatus = enumFunctionCompletionStatus.Successful;
        if (IsCallbackRequired)
        {
          returnValues.ReturnValues.Add(CONST_ARG_BOOKINGOBJECT, this.Booking);
        }
        OnFunctionCompletion(this, returnValues);
      }
    }

    /// <summary>
    /// The inequality check stops the two mirror handlers from setting each other's text over and
    /// over; each copy happens once per change.
    /// </summary>
    private void TextBoxDuration_TextChanged(object sender, EventArgs e)
    {
      if (this.ctrl.TextBoxDurationFind.Text != this.ctrl.TextBoxDuration.Text)
      {
        this.ctrl.TextBoxDurationFind.Text = this.ctrl.TextBoxDuration.Text;          
      }
    }

    private void TextBoxDuationFind_TextChanged(object sender, EventArgs e)
    {
      if (this.ctrl.TextBoxDuration.Text != this.ctrl.TextBoxDurationFind.Text)
      {
        this.ctrl.TextBoxDuration.Text = this.ctrl.TextBoxDurationFind.Text;
      }
    }

    /// <summary>
    /// Launches the patient search screen M41 in single-select mode and returns the choice through
    /// FindPatientsCallback. doSearch tells that screen whether the typed text is long enough to
    /// search on.
    /// </summary>
    private void ButtonFindPatient_Click(object sender, EventArgs e)
    {
      bool validSearchArgs = false;
      if (ctrl.TextBoxPatientName.Text.Length < MIN_CHARS_IN_NAME_BEFORE_SEARCH && ctrl.TextBoxCpr.Text.Length < MIN_CHARS_IN_CPR_BEFORE_SEARCH)
      {
        validSearchArgs = false;
      }
      else
      {
        validSearchArgs = true;
      }
      FunctionArguments args = new FunctionArguments();
      args.Add("patientName", ctrl.TextBoxPatientName.Text);
      args.Add("patientCpr", ctrl.TextBoxCpr.Text);
      args.Add("doSearch", validSearchArgs);
      args.Add("selectMode", "SelectSingleAndClose");

      LaunchFunctionEventAgrs function = new LaunchFunctionEventAgrs("M41", args);
      function.CallBackDelegate = new Framework.Delegates.UIPCallBackDelegate(this.FindPatientsCallback);
      function.IsCallBackRequired = true;
      OnFunctionLaunchRequest(this, function);
      return;
    }

    /// <summary>
    /// A multi-select reply uses the first patient; otherwise a single patient object is read. Only
    /// the CPR box is set here. Its TextChanged handler then runs LookupPatientName, which loads
    /// the patient and sibling lists.
    /// </summary>
    private void FindPatientsCallback(FunctionCompleteEventArgs returnValues)
    {
      if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
      {
        PatientObject patient = null;
        if (returnValues.ReturnValues.Contains("patientObjects"))
        {
          patient = ((IEnumerable<PatientObject>)returnValues.ReturnValues["patientObjects"]).First();
          log.Debug("multi returned, first : " + patient.Cpr);
        }
        else if (returnValues.ReturnValues.Contains(CONST_ARG_PATIENTOBJECT))
        {      
          patient = (PatientObject)returnValues.ReturnValues[CONST_ARG_PATIENTOBJECT];
          log.Debug("single returned: " + patient.Cpr);
        }      
        if (patient != null)
        {
          this.ctrl.TextBoxCpr.Text = patient.Cpr;
          return;
        }
        log.Debug("Nothing returned from M41");
      }
    }

    private void buttonCancel_Click(Object sender, EventArgs e)
    {
      if (this.QueryClose() == true)
      {
        FunctionCompleteEventArgs returnValues = new FunctionCompleteEventArgs();
        returnValues.CompletionStatus = enumFunctionCompletionStatus.Canceled;
        OnFunctionCompletion(this, returnValues);
      }
    }

    /// <summary>
    /// Saves without notifications, then completes the function the same way as the save-and-print
    /// button.
    /// </summary>
    private void buttonOk_Click(Object sender, EventArgs e)
    {
      if (SaveBooking(false))
      {
        FunctionCompleteEventArgs returnValues = new FunctionCompleteEventArgs();
        returnValues.CompletionStatus = enumFunctionCompletionStatus.Successful;
        if (IsCallbackRequired)
        {
          returnValues.ReturnValues.Add(CONST_ARG_BOOKINGOBJECT, this.Booking);
        }
        OnFunctionCompletion(this, returnValues);
      }
    }

    /// <summary>
    /// Unsaved changes need an OK before closing. On OK the dirty flag is cleared before the base
    /// check runs.
    /// </summary>
    public override bool QueryClose()
    {
      if (this.IsDirty)
      {
        DialogResult result = this.DisplayUserMessage("Der er ændringer der ikke er gemt. Vil du stadig lukke?", MessageBoxButtons.OKCancel);
        if (result == DialogResult.OK)
        {
          this.IsDirty = false;
        }
        else
        {
          return false;
        }
      }

      return base.QueryClose();
    }

    /// <summary>
    /// Notification history exists only for a saved booking, so the button does nothing for a new
    /// one.
    /// </summary>
    private void ButtonNotificationHistory_Click(Object sender, EventArgs e)
    {
      if (!this.IsNewBooking)
      {
        FunctionArguments args = new FunctionArguments();
        args.Add(CONST_ARG_BOOKINGOBJECT, Booking);
        LaunchFunctionEventAgrs function = new LaunchFunctionEventAgrs("M214", args);
        Statics.UIPLinker.LaunchUIP(function);
      }
    }

    /// <summary>
    /// The dialog is offered all clinic dentists except the current extras and the primary, with
    /// the extras minus the primary as preselected. After OK the primary is appended again.
    /// Example: extras {A}, primary P, user picks A and B: _OtherDentists becomes {A, B, P} and the
    /// label shows 2.
    /// </summary>
    private void ButtonMoreDentists_Click(object sender, EventArgs e)
    {
      List<DentistObject> dentistList = _Dentists.GetRange(0, _Dentists.Count);
      List<DentistObject> selectedList = _OtherDentists.GetRange(0, _OtherDentists.Count);

      if (selectedList.Contains((DentistObject)this.ctrl.ComboBoxDentist.SelectedItem))
      {
        selectedList.Remove((DentistObject)this.ctrl.ComboBoxDentist.SelectedItem);
      }

      foreach (DentistObject dentist in _OtherDentists)
      {
        foreach (DentistObject d in _Dentists)
        {
          if (d.DentistId == dentist.DentistId)
          {
            dentistList.Remove(d);
          }
        }
      }

      foreach (DentistObject d in dentistList)
      {
        // The loop breaks right after Remove, because going on enumerating a List after changing
        // it would throw.
        if (d.DentistId == int.Parse(this.ctrl.ComboBoxDentist.SelectedValue.ToString()))
        {
          dentistList.Remove(d);
          break;
        }
      }

      dynamic formList = Activator.CreateInstance(Framework.Statics.FormSelectDentistsType, dentistList, selectedList);
      DialogResult result = formList.ShowDialog(this.ctrl.FindForm());
      if (result == DialogResult.OK)
      {
        this._OtherDentists = formList._SelectedList;
        this._OtherDentists.Add((DentistObject)this.ctrl.ComboBoxDentist.SelectedItem);
        this.UpdateButtonLabels();
      }

      formList.Dispose();
    }

    /// <summary>
    /// Subtracts one because after ButtonMoreDentists_Click the primary dentist is inside
    /// _OtherDentists. SetValuesOnForm writes the label without subtracting, because fetchDentists
    /// leaves the primary out.
    /// </summary>
    private void UpdateButtonLabels()
    {
      if (_OtherDentists.Count >= 1)
      {
        this.ctrl.ButtonMoreDentists.Text = "Flere...(" + (_OtherDentists.Count - 1) + ")";
      }
      else
      {
        this.ctrl.ButtonMoreDentists.Text = "Flere...(" + _OtherDentists.Count + ")";
      }
    }

    /// <summary>
    /// Shared by both sibling lists. Check changes raised while no item has focus do not refresh
    /// the labels.
    /// </summary>
    private void listView_ItemChecked(object sender, ItemCheckedEventArgs e)
    {
      if (((ListView)sender).FocusedItem != null)
      {
        visualizeSiblingMultiBook();
      }
    }

    /// <summary>
    /// Assigning a patient reloads both sibling lists, or clears the siblings list for null, then
    /// refreshes the labels and the health schema checkbox. LookupPatientName and Init both set it.
    /// </summary>
    private PatientObject Patient
    {
      get { return patient; }
      set
      {
        patient = value;
        if (value == null)
        {
          this.ctrl.listViewSiblings.Items.Clear();
        }
        else
        {
          PopulateSiblingsListView();
          PopulateSiblingsBookingsListView();
        }

        visualizeSiblingMultiBook();
        this.RefreshRequestHealthSchemaCheckbox();
      }
    }

    /// <summary>
    /// Allowed relations are the relation rows whose masterId is this patient and whose
    /// ToBeIncluded is set, reduced to their slave IDs. The helper's family members are then kept
    /// only when IsSibling is true and their patient ID is among those IDs.
    /// </summary>
    private void PopulateSiblingsListView()
    {
      DataFilterList siblingsFilter = new DataFilterList();
      siblingsFilter.Add(new SingleFieldFilter("masterId", patient.PatientId));
      IEnumerable<int> allowedRelations = DataManagerFactory.EntityRelationDataManager
        .GetDataList(siblingsFilter).Where(x => ((PrireRel.EntityRelation.DL.EntityRelationObject)x).ToBeIncluded).Select(x => ((PrireRel.EntityRelation.DL.EntityRelationObject)x).SlaveId);

      var siblingsList = PrireRel.CybeTor.FamilyMember.FamilyMemberHelper.FindPatientFamilyMembersExcludingSiblingsWithNoAdressOrDifferentAddressThanPatient(patient.PatientId)
        .Where(w => w.IsSibling && allowedRelations.Contains(w.PatientId));
      this.ctrl.listViewSiblings.Populate(siblingsList,new SiblingListViewFormat());
    }

    /// <summary>
    /// Each API sibling booking becomes a SiblingBooking whose Duration is its length in whole
    /// minutes. Example: 10:00 to 10:45 gives 45. The format receives the current group ID, which
    /// is null for a new booking.
    /// </summary>
    private void PopulateSiblingsBookingsListView()
    {
      if (this.patient != null)
      {
        var
        siblingsBookings = _tandBookingApi.GetSiblingsBookings(patient.PatientId).Select(x => new SiblingBooking {
          BookingId = x.BookingId,
          BookingStatus = x.BookingStatus,
          BookingType = x.BookingType,
          Clinic = x.Clinic,
          Dentist = x.Dentist,
          Duration = (int)(x.EndTime-x.StartTime).TotalMinutes,
          RiskProfile = x.RiskProfile,
          SiblingCpr = x.SiblingCpr,
          SiblingName = x.SiblingName,
          SiblingsBookingId = x.SiblingsBookingId,
          StartTime = x.StartTime
        });
        ctrl.listViewSiblingsBookings.Populate(siblingsBookings, new SiblingBookingsListViewFormat(_BDO?.SiblingsBookingId));
      }
    }

    private void LogForDeveloper()
    {
      log.Debug(this.LockDuration);
      log.Debug(this.RetrievedCpr);
      log.Debug(this._OldBookingStatus);
      log.Debug(this._OldBookingStarttime);
      log.Debug(this._OldBookingEndtime);
      log.Debug(this._ChairList);
      log.Debug(this.StartTimeMeetingTimeOffset);
    }

    public BookingObject Booking
    {
      get { return _BDO; }
    }

    private void ComboBoxBookingType_SelectedIndexChanged(object sender, EventArgs e)
    {
      SetBookingType();
    }

    /// <summary>
    /// Shows why sibling features are off and puts counts in captions. Example: a new booking with
    /// a multi-book type and two checked siblings makes the OK button "&amp;Gem (2)". The sibling
    /// bookings tab shows its checked count the same way.
    /// </summary>
    private void visualizeSiblingMultiBook()
    {
      this.ctrl.labelSiblingNotAvailable.Visible = (!IsMultiBookAllowed);
      this.ctrl.labelSiblingNotAvailable.Text = (IsNewBooking) ? "Søskendeindkald er ikke aktiveret for den valgte aftaletype." : "Søskendeindkald er kun mulig for nye aftaler.";
      this.ctrl.labelSiblingBookingNotAvailable.Visible = !IsBookingMergeAllowed;
      this.ctrl.labelSiblingBookingNotAvailable.Text = "Søskendeindkald er ikke aktiveret for den valgte aftaletype.";

      if (IsMultiBookAllowed && this.ctrl.listViewSiblings.CheckedDataObjects.Count > 0)
      {
        this.ctrl.ButtonOk.Text = string.Format("&Gem ({0})", this.ctrl.listViewSiblings.CheckedDataObjects.Count);
      }
      else
      {
        this.ctrl.ButtonOk.Text = "&Gem";
      }

      if (IsBookingMergeAllowed && this.ctrl.listViewSiblingsBookings.CheckedDataObjects.Count > 0)
      {
        this.ctrl.tabPageSiblingsBookings.Text = string.Format("Søskende Kommende aftaler ({0})", this.ctrl.listViewSiblingsBookings.CheckedDataObjects.Count);
      }
      else
      {
        this.ctrl.tabPageSiblingsBookings.Text = "Søskende Kommende aftaler";
      }
    }

    /// <summary>
    /// Applies the selected type's defaults for dentist, chair, duration and search start date. It
    /// stops when no type or the "-1" entry is selected. For an existing booking whose chair,
    /// dentist or duration already hold values, it first asks whether to apply the defaults; a new
    /// booking gets them without asking.
    /// </summary>
    protected void SetBookingType()
    {
      visualizeSiblingMultiBook();

      if (this.ctrl.ComboBoxBookingType.SelectedItem == null)
      {
        return;
      }
      else
      {
        BookingTypeObject bookingTypeObject = (BookingTypeObject)this.ctrl.ComboBoxBookingType.SelectedItem;
        if (bookingTypeObject.UniqueKey.Equals("-1"))
        {
          return;
        }

        if (this.ctrl.ComboBoxChair.SelectedValue.ToString() != "-1" || this.ctrl.ComboBoxDentist.SelectedValue.ToString() != "-1" || this.ctrl.TextBoxDuration.Text != DEFAULT_DURATION_VALUE)
        {
          if (!IsNewBooking)
          {
            if (MessageBox.Show("Sæt tandlæge, stol og varighed til typens standardværdier?", "Standardværdier", MessageBoxButtons.YesNo) != DialogResult.Yes)
            {
              return;
            }
          }
        }

        int? defaultDentistId = bookingTypeObject.DefaultDentistId;
        int? defaultDentistType = bookingTypeObject.DefaultDentistType;
        int? defaultChairId = bookingTypeObject.DefaultChairId;
        int? defaultBookingOffset = bookingTypeObject.DefaultBookingOffset;

        // A default chair of 0 and a default offset of 0 are ignored. The duration is skipped
        // while LockDuration is set. Example: an offset of 14 with booking date D sets the search
        // start to D plus 14 days.
        if (defaultDentistId != null)
        {
          this.SetSingleDentist(defaultDentistId.Value);
        }

        if (defaultChairId != null)
        {
          if (defaultChairId.Value != 0)
          {
            this.ctrl.ComboBoxChair.SelectedValue = defaultChairId.Value.ToString();
          }
        }

        if (bookingTypeObject.DefaultDuration != null)
        {
          if (!this.LockDuration)
          {
            this.ctrl.TextBoxDuration.Text = bookingTypeObject.DefaultDuration.Value.ToString();
            this.ctrl.TextBoxDurationFind.Text = bookingTypeObject.DefaultDuration.Value.ToString();
          }
        }

        if (defaultBookingOffset != null)
        {
          if (defaultBookingOffset.Value != 0)
          {
            this.ctrl.DateTimePickerBookingOffsetStartDate.Value = this.ctrl.DateTimePickerDate.Value.AddDays(defaultBookingOffset.Value);
          }
        }
        RefreshRequestHealthSchemaCheckbox();
      }
    }

    /// <summary>
    /// Searches for exactly one slot from the search start date, using the hour, day and week
    /// masks.
    /// </summary>
    private void ButtonFindFirstTimeSlot_Click(object sender, EventArgs e)
    {
      if (ValidateSearch)
      {
        DateTime timeStarted = DateTime.Now;

        FindTimeSlots(1, 
          this.ctrl.DateTimePickerBookingOffsetStartDate.Value.Date, 
          HourMask,
          DayMask,
          WeekMask);

        log.DebugFormat("Patient->FindAvalibleSingleTime : {0}ms", DateTime.Now.Subtract(timeStarted).TotalMilliseconds);
      }
    }

    /// <summary>
    /// The number of slots to find is parsed from ComboBoxSearchAmount, which Init sets to "10".
    /// The elapsed time is logged at debug level.
    /// </summary>
    private void ButtonFindMoreTimeSlots_Click(object sender, EventArgs e)
    {
      if (ValidateSearch)
      {
        DateTime before = DateTime.Now;
        
        FindTimeSlots(Int32.Parse(this.ctrl.ComboBoxSearchAmount.Text), 
          this.ctrl.DateTimePickerBookingOffsetStartDate.Value.Date, 
          HourMask,
          DayMask,
          WeekMask);

        log.DebugFormat("Findtimeslots call took {0} ms.", DateTime.Now.Subtract(before).TotalMilliseconds);
      }
    }

    /// <summary>
    /// Both times are moved onto the same fixed date so that only hour and minute count. Setting
    /// the meeting picker raises its own handler, which clamps the value and stores the offset
    /// again. The health schema check depends on the start time, so it is refreshed too.
    /// </summary>
    private void DateTimePickerStartTime_ValueChanged(object sender, EventArgs e)
    {
      DateTime startTime = this.ctrl.DateTimePickerStartTime.Value;
      DateTime referenceStartTime = new DateTime(1970, 01, 01, startTime.Hour, startTime.Minute, 0);
      DateTime meetingTime = new DateTime(1970, 01, 01, this.ctrl.DateTimePickerMeetingTime.Value.Hour, this.ctrl.DateTimePickerMeetingTime.Value.Minute, 0);

      if (StartTimeMeetingTimeOffset != null)
      {
        this.ctrl.DateTimePickerMeetingTime.Value = referenceStartTime.Subtract(StartTimeMeetingTimeOffset.Value);
      }
      else
      {
        this.ctrl.DateTimePickerMeetingTime.Value = referenceStartTime;
      }
      this.RefreshRequestHealthSchemaCheckbox();
    }

    /// <summary>
    /// Order matters. The patient is set first so the sibling lists fill, then the default
    /// duration, then _BDO. A new booking is offered only non-archived types. An existing booking
    /// is also offered its own type even when archived. Chair and dentist combos are filled in
    /// ControlClinicSelector1_ClinicChanged, and the chair checks below rely on them being filled
    /// once the clinic is set.
    /// </summary>
    public void Init(BookingObject passedBooking, PatientObject defaultPatient, ChairObject defaultChair, DentistObject defaultDentist, ClinicObject defaultClinic)
    {          
      _DefaultClinic = defaultClinic;
      if (defaultPatient != null)
      {
        this.Patient = defaultPatient;
      }
      else
      {
        this.Patient = null;
      }

      this.ctrl.TextBoxDuration.Text = DEFAULT_DURATION_VALUE;
      this._BDO = passedBooking;
      if (IsNewBooking)
      {
        this._OtherDentists = new List<DentistObject>();
        this._OtherChairs = new List<ChairObject>();
        DataList bookingTypeList = DataManagerFactory.BookingTypeDataManager.GetDataList(new SingleFieldFilter("isArchived", false));
        ctrl.ComboBoxBookingType.Bind(bookingTypeList, "Description", "");
      }
      else
      {
        _OldBookingStarttime = passedBooking.StartTime;
        _OldBookingEndtime = passedBooking.EndTime;
        _OldBookingStatus = passedBooking.Status;
        List<BookingTypeObject> bookingTypeList =
          DataManagerFactory.BookingTypeDataManager.GetDataList().Cast<BookingTypeObject>().Where(x => !x.IsArchived ||  x.BookingTypeId == passedBooking.BookingTypeId).ToList();
        DataManagerFactory.BookingTypeDataManager.Populate(this.ctrl.ComboBoxBookingType, bookingTypeList, "Description", "");
      }

      DataManagerFactory.KeywordDataManager.Populate("bookingStatus", this.ctrl.ComboBoxStatus, null);
      if (BookingHelper.UseDefaultBookingStatus)
      {
        if (this.ctrl.ComboBoxStatus.ContainsValue(BookingHelper.DefaultBookingStatus.ToString()))
        {
          this.ctrl.ComboBoxStatus.SelectedValue = BookingHelper.DefaultBookingStatus.ToString();
        }
      }

      DataManagerFactory.KeywordDataManager.Populate("preferredTime", this.ctrl.ComboBoxHourMask);
      DataManagerFactory.KeywordDataManager.Populate("preferredEqualWeeks", this.ctrl.ComboBoxWeekMask);

      ctrl.ControlClinicSelector1.Clinic = this.GetClinicToUse();

      // A default chair missing from the list switches the clinic to the chair's clinic and tries
      // again. If it is still missing, the first entry is selected and a warning logged.
      if (defaultChair != null)
      {
        if (this.ctrl.ComboBoxChair.Items.Contains(defaultChair))
        {
          this.ctrl.ComboBoxChair.SelectedValue = defaultChair.ChairId.ToString();
        }
        else
        {
          ctrl.ControlClinicSelector1.ClinicId = defaultChair.ClinicId;
          if (this.ctrl.ComboBoxChair.Items.Contains(defaultChair))
          {
            this.ctrl.ComboBoxChair.SelectedValue = defaultChair.ChairId.ToString();
          }
          else
          {
            this.ctrl.ComboBoxChair.SelectedIndex = 0;
            log.Warn("unable to select defaultChair in combobox.");
          }
        }
      }

      // A new booking without a given dentist defaults to the dentist record whose ID equals the
      // current user's ID. It is selected only if it appears in the combo.
      if (IsNewBooking)
      {
        if (defaultDentist == null)
        {
          defaultDentist = (DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());
        }
        if (this.ctrl.ComboBoxDentist.Items.Contains(defaultDentist))
        {
          this.ctrl.ComboBoxDentist.SelectedValue = defaultDentist.DentistId.ToString();
        }
      }

      // LookupPatientName is called directly because setting the CPR box raises no TextChanged
      // when the text is unchanged, and name, contact and preference fields still need filling.
      if (this.Patient != null)
      {
        this.ctrl.TextBoxCpr.Text = this.Patient.Cpr;
        this.LookupPatientName();
      }

      // For an existing booking the type handler is detached while its stored type is selected.
      // This keeps SetBookingType from prompting or overwriting the chair, dentist and duration
      // just loaded by SetValuesOnForm.
      if (this._BDO != null)
      {
        this.ctrl.TextBoxPatientName.Text = this._BDO.PatientName;
        this.SetValuesOnForm();
        if (this.ctrl.ComboBoxBookingType.ContainsValue(this._BDO.BookingTypeId.ToString()))
        {
          this.ctrl.ComboBoxBookingType.SelectedIndexChanged -= new EventHandler(this.ComboBoxBookingType_SelectedIndexChanged);
          this.ctrl.ComboBoxBookingType.SelectedValue = this._BDO.BookingTypeId.ToString(); 
          this.ctrl.ComboBoxBookingType.SelectedIndexChanged += new EventHandler(this.ComboBoxBookingType_SelectedIndexChanged);
        }
        this.ctrl.TextBoxCpr.Focus();
      }
      else
      {
        // A new booking may start with the configured default type, and its defaults are then
        // applied through SetBookingType.
        if (BookingHelper.UseDefaultBookingType)
        {
          if (this.ctrl.ComboBoxBookingType.ContainsValue(BookingHelper.DefaultBookingType.ToString()))
          {
            this.ctrl.ComboBoxBookingType.SelectedValue = BookingHelper.DefaultBookingType.ToString();
            SetBookingType();
          }
        }
        this.ctrl.ComboBoxBookingType.Select();
        if (this.ctrl.TextBoxCpr.Text == "")
        {
          this.ctrl.TextBoxCpr.Select();
        }
      }

      this.ctrl.ComboBoxSearchAmount.Text = "10";

      UpdateFindTimeSlotButtons();

      this.HandleSendOptionsChange();
    }

    /// <summary>
    /// Runs only for updates, after validateForm. Every prompt returns false unless the user
    /// answers Yes. A lower status than before needs confirmation. Example: an old status of 400
    /// and a new choice of 300 prompt.
    /// </summary>
    private bool validateBookingBeforeUpdate()
    {
      if (_OldBookingStatus > Int32.Parse(this.ctrl.ComboBoxStatus.SelectedValue.ToString()))
      {
        if (MessageBox.Show(this.ctrl.FindForm(), "Den gamle status var højere end den nye. Vil du stadig gemme?", "Gem", MessageBoxButtons.YesNo) != DialogResult.Yes)
        {
          return false;
        }
      }

      // Newly choosing status 500 or 600 for a booking further ahead than
      // BookingWarningStatusChangeFutureOffset minutes needs confirmation. Example: with an offset
      // of 60 and a booking 180 minutes ahead, 180 is greater than 60 and the prompt appears.
      if (Int32.Parse(this.ctrl.ComboBoxStatus.SelectedValue.ToString()) == 500 && _OldBookingStatus != 500)
      {
        DateTime date = this.ctrl.DateTimePickerDate.Value;
        DateTime time = this.ctrl.DateTimePickerStartTime.Value;
        DateTime bookingTime = new DateTime(date.Year, date.Month, date.Day, time.Hour, time.Minute, 0);
        TimeSpan diff = bookingTime.Subtract(DateTime.Now);
        if (diff.TotalMinutes > Statics.BookingWarningStatusChangeFutureOffset)
        {
          if (MessageBox.Show(this.ctrl.FindForm(), "Er du sikker på at du allerede vil skift status til ankommet, da aftalen er i fremtiden ? ", "Status", MessageBoxButtons.YesNo) != DialogResult.Yes)
          {
            return false;
          }
        }
      }

      if (Int32.Parse(this.ctrl.ComboBoxStatus.SelectedValue.ToString()) == 600 && _OldBookingStatus != 600)
      {
        DateTime date = this.ctrl.DateTimePickerDate.Value;
        DateTime time = this.ctrl.DateTimePickerStartTime.Value;
        DateTime bookingTime = new DateTime(date.Year, date.Month, date.Day, time.Hour, time.Minute, 0);
        TimeSpan diff = bookingTime.Subtract(DateTime.Now);
        if (diff.TotalMinutes > Statics.BookingWarningStatusChangeFutureOffset)
        {
          if (MessageBox.Show(this.ctrl.FindForm(), "Er du sikker på at du allerede vil skift status til udeblevet, da aftalen er i fremtiden ? ", "Status", MessageBoxButtons.YesNo) != DialogResult.Yes)
          {
            return false;
          }
        }
      }

      // For an old status at or above the threshold, both the rebuilt start and start plus
      // duration are compared with the stored times. Example: old 10:00 to 10:30 with the duration
      // changed to 45 gives an end of 10:45, so the prompt appears.
      if (_OldBookingStatus >= BOOKING_STATUS_WARN_ON_DATE_CHANGE)
      {
        DateTime date = this.ctrl.DateTimePickerDate.Value;
        DateTime time = this.ctrl.DateTimePickerStartTime.Value;
        DateTime dateandtime = new DateTime(date.Year, date.Month, date.Day, time.Hour, time.Minute, 0);
        if (!dateandtime.Equals(_OldBookingStarttime) || !(dateandtime.AddMinutes(double.Parse(this.ctrl.TextBoxDuration.Text)).Equals(_OldBookingEndtime)))
        {
          if (MessageBox.Show(this.ctrl.FindForm(), "Du har ændret på start eller sluttidspunkt for en aftale patienten er informeret om. Vil du stadig gemme?", "Gem", MessageBoxButtons.YesNoCancel) != DialogResult.Yes)
          {
            return false;
          }
        }
      }

      // Applies when the booking belongs to a sibling group and the type allows merging. With the
      // disconnect flag set and items checked, a Yes unchecks every item and returns at once,
      // skipping the next check. Otherwise an unchecked list item from this booking's own group
      // needs confirmation.
      if (IsBookingMergeAllowed && !string.IsNullOrEmpty(_BDO.SiblingsBookingId))
      {
        if (this.disconnectSiblingsBookings && this.ctrl.listViewSiblingsBookings.CheckedDataObjects.Count > 0)
        {
          if (MessageBox.Show(this.ctrl.FindForm(), "Vil du frakoble en søskende kommende aftaler booking?", "Gem", MessageBoxButtons.YesNo) != DialogResult.Yes)
          {
            return false;
          }

          foreach (ListViewItem listViewItem in ctrl.listViewSiblingsBookings.Items)
          {
            listViewItem.Checked = false;
          }
          return true;
        }

        if (this.ctrl.listViewSiblingsBookings.Items.Cast<ListViewItem>().Any(item => (((SiblingBooking)item.Tag).SiblingsBookingId==_BDO.SiblingsBookingId && !item.Checked)))
        {
          if (MessageBox.Show(this.ctrl.FindForm(), "Der er ændringer der ikke er gemt, vil du stadigvæk lukke?", "Gem", MessageBoxButtons.YesNo) != DialogResult.Yes)
          {
            return false;
          }
        }
      }
      return true;
    }

    /// <summary>
    /// Flow: validate the form, build the request, then post for a new booking or run the update
    /// checks and put for an existing one. validateBookingBeforeUpdate runs after the request is
    /// built, so the items it unchecks do not change this request. For an update with the
    /// disconnect flag, CreateBookingRequest already sent no sibling bookings.
    /// </summary>
    public bool SaveBooking(bool print)
    {
      if (!this.validateForm())
      {
        return false;
      }

      Booking booking = null;
      var request = CreateBookingRequest();
      var affectedSiblingsBookings = new List<int>();
      // Collects the IDs of sibling bookings touched by this save: those in the request, plus
      // those the API created for a new booking. They are used only to send notifications when
      // printing.
      affectedSiblingsBookings.AddRange(request.SiblingsBookings);

      if (this.IsNewBooking)
      {
        var response = _tandBookingApi.PostTandBooking(request);
        if(!response.Succeeded)
        {
          log.Warn(response.ErrorMessage);
          MessageBox.Show("Det opstod en fejl, aftalen kunne ikke gemmes.");
          return false;
        }

        // Blocks the UI thread for two seconds before the new booking is read back through the
        // data manager.
        System.Threading.Thread.Sleep(2000);
        affectedSiblingsBookings.AddRange(response.NewSiblingBookings);   
        booking = response.Booking;
        // Going through _BDO retitles the window with the new booking ID and enables cloning.
        this._BDO = (BookingObject)DataManagerFactory.BookingDataManager.GetObjectByID(booking.Id.ToString());
      }
      else
      {
        if (!validateBookingBeforeUpdate())
        {
          return false;
        }

        var response = _tandBookingApi.PutTandBooking(request);
        if (!response.Succeeded)
        {
          log.Warn(response.ErrorMessage);
          MessageBox.Show("Det opstod en fejl, aftalen kunne ikke gemmes.");
          return false;
        }

        booking = response.UpdatedBooking;

        System.Threading.Thread.Sleep(2000);
        // The cached copy of the booking and the cached criteria results are reset before the
        // booking is read back.
        DataManagerFactory.BookingDataManager.ResetCacheTimeStamp(_BDO);
        DataManagerFactory.BookingDataManager.ClearCriteriaCache();
        this._BDO = (BookingObject)DataManagerFactory.BookingDataManager.GetObjectByID(booking.Id.ToString());
      }
      
      // The booking is already stored at this point. Even when the warnings dialog below makes the
      // method return false, the form counts as clean, so the window simply stays open.
      IsDirty = false;
      disconnectSiblingsBookings = false;

      this.ctrl.ButtonCloneBooking.Enabled = true;
      PopulateSiblingsBookingsListView();
      visualizeSiblingMultiBook();

      DataManagerFactory.JournalEntryDataManager.ClearCache(new System.Collections.ArrayList() { booking.PatientId });
      // Booking warnings from the API are shown in a dialog. Cancel leaves the warnings on the
      // form for manual editing. Retry searches for one new slot from the booking date with no
      // masks. Both return false so the window stays open. OK, and any other result, carry on.
      if(!String.IsNullOrEmpty(booking.Warnings))
      {
        this.ctrl.TextBoxWarnings.Text = booking.Warnings;
        dynamic fw = Activator.CreateInstance(Framework.Statics.FormBookingWarningsType, booking.Warnings);
        DialogResult fwDr = fw.ShowDialog(this.ctrl.FindForm());
        switch (fwDr)
        {
          case DialogResult.Cancel:
            this.ctrl.TextBoxWarnings.Text = booking.Warnings;
            log.Debug("Edit manually was pressed");
            return false;
          case DialogResult.Retry:
            log.Debug("FindNewTimeSlot was pressed");
            FindTimeSlots(1, this.ctrl.DateTimePickerDate.Value.Date, 0, 0, 0);
            return false;
          case DialogResult.OK:
            log.Debug("User pressed ok / accept errors");
            break;
        }
      }

      // Notifications go to this booking and every affected sibling booking, each reread by ID.
      if (print)
      {
        var bookings = new List<BookingObject> { _BDO };
        bookings.AddRange(affectedSiblingsBookings.Select(x=>(BookingObject)DataManagerFactory.BookingDataManager.GetObjectByID(x.ToString())));
        Statics.BookingHelperVB.SendNotifications(bookings);
      }
      return true;
    }

    /// <summary>
    /// A clinic change reloads both combos for the new clinic and then re-evaluates whether the
    /// search buttons can be used.
    /// </summary>
    private void ControlClinicSelector1_ClinicChanged(object sender, ClinicChangedEventArgs args)
    {
      InitComboBoxDentist();
      InitComboBoxChair();
      UpdateFindTimeSlotButtons();
    }

    /// <summary>
    /// Keeps the current selection across the reload when that dentist is still listed. Only new
    /// bookings filter to active dentists, so an existing booking still lists an inactive dentist.
    /// _Dentists is replaced with the loaded list.
    /// </summary>
    internal void InitComboBoxDentist()
    {
      DentistObject selectedDentist = (DentistObject)this.ctrl.ComboBoxDentist.SelectedItem;

      DataFilterList filters = new DataFilterList();

      if (this.ctrl.ControlClinicSelector1.Clinic != null)
      {
        General.Dentist.DentistClinicFilter clinicFilter = new General.Dentist.DentistClinicFilter(this.ctrl.ControlClinicSelector1.Clinic.ClinicId);
        filters.Add(clinicFilter);
      }

      if (IsNewBooking)
      {
        filters.Add(new SingleFieldFilter("isActive",true));
      }
      DataList data = DataManagerFactory.DentistDataManager.GetDataList(filters);
      _Dentists = data.ToList<DentistObject>();
      DataManagerFactory.DentistDataManager.Populate(this.ctrl.ComboBoxDentist, _Dentists, "Name", "");

      if (selectedDentist != null && this.ctrl.ComboBoxDentist.Items.Contains(selectedDentist))
      {
        this.ctrl.ComboBoxDentist.SelectedItem = selectedDentist;
      }
    }

    /// <summary>
    /// Works like InitComboBoxDentist but without an active filter. It also refreshes _ChairList,
    /// which the search and the chair dialog read.
    /// </summary>
    internal void InitComboBoxChair()
    {
      ChairObject chair = (ChairObject)ctrl.ComboBoxChair.SelectedItem;
      if (ctrl.ControlClinicSelector1.Clinic != null)
      {
        _ChairList = DataManagerFactory.ChairDataManager.GetDataList(new SingleFieldFilter("clinicId", ctrl.ControlClinicSelector1.Clinic.ClinicId));
      }
      else
      {
        _ChairList = DataManagerFactory.ChairDataManager.GetDataList();
      }

      List<DataObject> temp = new List<DataObject>();
      temp.AddRange(_ChairList);
      DataManagerFactory.ChairDataManager.Populate(ctrl.ComboBoxChair, temp, "Name", "");
      if (chair != null && ctrl.ComboBoxChair.Items.Contains(chair))
      {
        ctrl.ComboBoxChair.SelectedItem = chair;
      }
    }

    /// <summary>
    /// Before the wrapper window exists, the title is kept in firstWindowsTitle for OnUIPActivated.
    /// </summary>
    private void SetTitle(String title)
    {
      if (this.ContextWrapper != null)
      {
        this.ContextWrapper.WrapperWindow.Text = title;
      }
      else
      {
        firstWindowsTitle = title;
      }
    }

    /// <summary>
    /// Both steps run only on the first activation: applying a stored title and hooking Shown to
    /// move the window to the preferred position.
    /// </summary>
    public override void OnUIPActivated()
    {
      base.OnUIPActivated();

      if (!uipActivatedFirstTime && firstWindowsTitle != null)
      {
        this.ContextWrapper.WrapperWindow.Text = firstWindowsTitle;
      }

      if (!uipActivatedFirstTime)
      {
        if (this.preferredPositionTop != null || this.preferredPositionLeft != null)
        {
          if (this.ContextWrapper != null && this.ContextWrapper.WrapperWindow != null)
          {
            ContextWrapper.WrapperWindow.Shown += WrapperWindow_Shown;
          }
        }
      }

      uipActivatedFirstTime = true;
    }

    /// <summary>
    /// The handler unsubscribes first, so the position is applied only once. Top and left are
    /// applied separately, so one can be given without the other.
    /// </summary>
    private void WrapperWindow_Shown(object sender, EventArgs e)
    {
      ContextWrapper.WrapperWindow.Shown -= WrapperWindow_Shown;

      if (this.ContextWrapper != null)
      {
        if (this.preferredPositionTop != null)
        {
          this.ContextWrapper.WrapperWindow.Top = (int)this.preferredPositionTop;
        }
        if (this.preferredPositionLeft != null)
        {
          this.ContextWrapper.WrapperWindow.Left = (int)this.preferredPositionLeft;
        }
      }
    }

    /// <summary>
    /// Copies _BDO onto the form; Init and the clone button both use it. The first chair ID is the
    /// primary chair and the rest become extras, so ChairIds must hold at least one ID before
    /// RemoveAt(0). fetchDentists leaves out the primary dentist, so the label count has no
    /// subtraction.
    /// </summary>
    private void SetValuesOnForm()
    {
      this.ctrl.TextBoxWarnings.Text = "";
      _OtherDentists = this.fetchDentists(_BDO.OtherDentistIds);
      this.ctrl.ButtonMoreDentists.Text = "Flere...(" + _OtherDentists.Count + ")";

      List<int> chairIdList = _BDO.ChairIds.GetRange(0, _BDO.ChairIds.Count);
      chairIdList.RemoveAt(0);
      _OtherChairs = this.fetchChairs(chairIdList);
      this.ctrl.ButtonMoreChairs.Text = "Flere...(" + _OtherChairs.Count + ")";

      // The start picker is set before the offset below is recomputed, so its handler moves the
      // meeting time using whatever offset was stored before.
      this.ctrl.DateTimePickerStartTime.Value = Booking.StartTime;
      this.ctrl.DateTimePickerDate.Value = Booking.StartTime;
      if (_BDO.ChairIds.Count > 0)
      {
        this.ctrl.ComboBoxChair.SelectedValue = _BDO.ChairIds[0].ToString();
      }
      this.SetSingleDentist(_BDO.PrimaryDentistId);
      // Duration is end minus start in minutes. Example: 10:00 to 10:50 writes "50".
      DateTime start = _BDO.StartTime;
      DateTime end = _BDO.EndTime;
      TimeSpan diff = end.Subtract(start);
      this.ctrl.TextBoxDuration.Text = diff.TotalMinutes.ToString();

      // Despite the names, end holds the start time of day and start holds the meeting time of
      // day, or the start time again when there is none. The offset is meeting minus start.
      // Example: start 10:00, meeting 09:45 gives -15 minutes; no meeting time gives 0. The
      // meeting picker handler stores start minus meeting whenever the picker value changes.
      start = _BDO.StartTime;
      end = new DateTime(1970, 01, 01, start.Hour, start.Minute, 0);
      if (_BDO.MeetingTime!=null)
        start = (DateTime)_BDO.MeetingTime;
      start = new DateTime(1970, 01, 01, start.Hour, start.Minute, 0);
      StartTimeMeetingTimeOffset = start.Subtract(end);

      if (this._BDO.MeetingTime != null)
      {
        this.ctrl.DateTimePickerMeetingTime.Value = (DateTime)_BDO.MeetingTime;
      }

      if (this._BDO.PrintedTime != null)
      {
        this.ctrl.DateTimePickerPrintedTime.Value = ((DateTime)_BDO.PrintedTime);
      }

      if (this._BDO.BookingOffsetStartDate != null)
      {
        this.ctrl.DateTimePickerBookingOffsetStartDate.Value = (DateTime)_BDO.BookingOffsetStartDate;
      }

      this.ctrl.TextBoxCpr.Text = _BDO.PatientCpr;
      if (_BDO.BookingText != null)
      {
        this.ctrl.TextBoxBookingText.Text = _BDO.BookingText;
      }
      else
      {
        this.ctrl.TextBoxBookingText.Text = "";
      }

      if (_BDO.Notes != null)
      {
        this.ctrl.TextBoxNotes.Text = _BDO.Notes;
      }
      else
      {
        this.ctrl.TextBoxNotes.Text = "";
      }
      this.ctrl.ComboBoxStatus.SelectedValue = _BDO.Status.ToString();

      this.ctrl.TextBoxWarnings.Text = _BDO.Warnings;
      this.ctrl.TextBoxPatientNotified.Text = "";

      // Shows when the patient was last notified: the latest completed time among sent
      // notifications for this booking and its current status.
      if (!this.IsNewBooking)
      {
        DateTime notificationCompletedTime = DateTime.MinValue;

        DataFilterList filters = new DataFilterList();
        filters.Add(new SingleFieldFilter("bookingId", _BDO.BookingId));
        filters.Add(new SingleFieldFilter("bookingStatus", _BDO.Status));
        filters.Add(new SingleFieldFilter("status", Convert.ToInt32(NotificationStatus.Sent)));

        DataList notifications = DataManagerFactory.BookingNotificationDataManager.GetDataList(filters);
        if (notifications.Count > 0)
        {
          foreach (BookingNotificationObject bno in notifications)
          {
            if (bno.CompletedDateTime != null)
            {
              if (bno.CompletedDateTime.Value.CompareTo(notificationCompletedTime) > 0)
              {
                notificationCompletedTime = bno.CompletedDateTime.Value;
              }
            }
          }

          this.ctrl.TextBoxPatientNotified.Text = notificationCompletedTime.ToString("dd-MM-yyyy HH:mm");
        }
      }

      this.ctrl.CheckBoxEmergency.Checked = _BDO.Emergency;

      if (_BDO.PatientResponse != null)
      {
        this.ctrl.TextBoxPatientResponse.Text = _BDO.PatientResponse;
      }
      else
      {
        this.ctrl.TextBoxPatientResponse.Text = "";
      }


      // The bits match CreateBookingRequest: 2 for letter, 4 for email, 8 for SMS. Example: a
      // value of 12 checks email and SMS. All three boxes stay unchecked when the booking has no
      // patient or no media value.
      this.ctrl.CheckBoxAppointmentByEmail.Checked = false;
      this.ctrl.CheckBoxAppointmentBySMS.Checked = false;
      this.ctrl.CheckBoxAppointmentByLetter.Checked = false;

      if (_BDO.PatientId != null)
      {
        if (_BDO.NotificationMedia != null)
        {
          int medias = (int)_BDO.NotificationMedia;
          ctrl.CheckBoxAppointmentByEmail.Checked = Convert.ToBoolean(medias & 4);
          ctrl.CheckBoxAppointmentBySMS.Checked = Convert.ToBoolean(medias & 8);
          ctrl.CheckBoxAppointmentByLetter.Checked = Convert.ToBoolean(medias & 2);
        }
      }

      this.ctrl.checkBoxRequestHealthSchema.Checked = _BDO.RequestHealthSchema;
    }

    /// <summary>
    /// Selects the dentist if present. Otherwise the combo is refilled with the clinic's active
    /// dentists, or all active dentists when no clinic is set, making sure this ID is present; then
    /// selection is tried again. The refill changes the combo only, not _Dentists.
    /// </summary>
    private void SetSingleDentist(int dentistId)
    {
      if (this.ctrl.ComboBoxDentist.ContainsValue(dentistId.ToString()))
      {
        this.ctrl.ComboBoxDentist.SelectedValue = dentistId.ToString();
        return;
      }

      if (this.ctrl.ControlClinicSelector1.ClinicId != null)
      {
        DataManagerFactory.DentistDataManager.PopulateEnsurePresence(this.ctrl.ComboBoxDentist,
          this.ctrl.ControlClinicSelector1.Clinic.ActiveDentists(DataManagerFactory.DentistDataManager), dentistId, "Name", "");
      }
      else
      {
        DataManagerFactory.DentistDataManager
          .GetDataList(new SingleFieldFilter("isActive", true)).PopulateEnsurePresence(this.ctrl.ComboBoxDentist, dentistId, "Name", "");
      }

      if (this.ctrl.ComboBoxDentist.ContainsValue(dentistId.ToString()))
      {
        this.ctrl.ComboBoxDentist.SelectedValue = dentistId.ToString();
        return;
      }

      log.WarnFormat("Unable to set dentist in combobox, id={0}", dentistId);
    }

    private void HandleSendOptionsChange()
    {
    }

    /// <summary>
    /// Searching needs both a chair and a dentist, so the buttons are enabled only when both combos
    /// have entries.
    /// </summary>
    private void UpdateFindTimeSlotButtons()
    {
      if (this.ctrl.ComboBoxChair.Items.Count == 0 || this.ctrl.ComboBoxDentist.Items.Count == 0)
      {
        this.ctrl.ButtonFindFirstTimeSlot.Enabled = false;
        this.ctrl.ButtonFindMoreTimeSlots.Enabled = false;
        return;
      }
      this.ctrl.ButtonFindFirstTimeSlot.Enabled = true;
      this.ctrl.ButtonFindMoreTimeSlots.Enabled = true;
    }

    /// <summary>
    /// For a new booking the clinic is, in order: the patient's preferred clinic, the clinic passed
    /// in, the configured default, or null. For an existing booking: the clinic of its first chair,
    /// its patient's preferred clinic, the configured default, or null.
    /// </summary>
    private ClinicObject GetClinicToUse()
    {
      if (IsNewBooking)
      {
        if (this.Patient != null)
        {
          if (this.Patient.PreferredDentalClinicid != null)
          {
            return (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(this.Patient.PreferredDentalClinicid.Value.ToString());
          }
        }
        if (_DefaultClinic == null)
        {
          if (TMCGeneralConfig.DefaultClinicId != null)
          {
            return (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(TMCGeneralConfig.DefaultClinicId.Value.ToString());
          }
          return null;
        }
        else
        {
          return _DefaultClinic;
        }
      }
      else
      {
        if (_BDO.ChairIds != null && _BDO.ChairIds.Count > 0)
        {
          ChairObject chair = (ChairObject)DataManagerFactory.ChairDataManager.GetObjectByID(_BDO.ChairIds[0].ToString());
          if (chair != null)
          {
            return (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(chair.ClinicId.ToString());
          }
        }
        if (_BDO.PatientId != null)
        {
          var bookingPatient = PatientHelper.GetPatient(_BDO.PatientId.Value);
          if (bookingPatient.PreferredDentalClinicid != null)
          {
            return (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(bookingPatient.PreferredDentalClinicid.Value.ToString());
          }
        }
        if (TMCGeneralConfig.DefaultClinicId != null)
        {
          return (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(TMCGeneralConfig.DefaultClinicId.Value.ToString());
        }
        return null;
      }
    }

    /// <summary>
    /// Runs one query per ID and skips the primary dentist and IDs that match no dentist. Null
    /// input gives an empty list.
    /// </summary>
    private List<DentistObject> fetchDentists(List<int> idArray)
    {
      List<DentistObject> dentists = new List<DentistObject>();
      if (idArray == null)
      {
        return dentists;
      }

      foreach (int id in idArray)
      {
        if (id != this._BDO.PrimaryDentistId)
        {
          DataList res = DataManagerFactory.DentistDataManager.GetDataList(new SingleFieldFilter("dentistId", id));
          if (res.Count > 0)
          {
            dentists.Add((DentistObject)res.First);
          }
        }
      }
      return dentists;
    }

    /// <summary>
    /// Null or empty input returns an empty list without querying. Otherwise all chairs are loaded
    /// in one multi-value query.
    /// </summary>
    private List<ChairObject> fetchChairs(List<int> idArray)
    {
      List<ChairObject> chairs = new List<ChairObject>();
      if (idArray == null)
      {
        return chairs;
      }

      if (idArray.Count == 0)
      {
        return chairs;
      }

      return DataManagerFactory.ChairDataManager.GetDataList(new SingleFieldMultiValueFilter("chairId", idArray)).ToList<ChairObject>();
    }

    /// <summary>
    /// Builds the API request from the controls alone. Start and meeting times take the date
    /// picker's day and the pickers' hour and minute, with seconds at zero. Example: day D, start
    /// 09:30 and duration 45 give an end of 10:15 on D. A duration that does not parse becomes 0,
    /// but validateForm has already required an integer.
    /// </summary>
    private TandBooking CreateBookingRequest()
    {
      double duration; double.TryParse(this.ctrl.TextBoxDuration.Text, out duration);
      DateTime data = this.ctrl.DateTimePickerDate.Value;
      DateTime startTime = this.ctrl.DateTimePickerStartTime.Value;
      DateTime meetingTime = this.ctrl.DateTimePickerMeetingTime.Value;

      DateTime startTime_ = new DateTime(data.Year, data.Month, data.Day, startTime.Hour, startTime.Minute, 0);
      DateTime meetingTime_ = new DateTime(data.Year, data.Month, data.Day, meetingTime.Hour, meetingTime.Minute, 0);
      DateTime endTime_ = startTime_.AddMinutes(duration);

      KeywordItem status = (KeywordItem)this.ctrl.ComboBoxStatus.SelectedItem;
      // Media bits are summed. Example: letter and SMS give 2 + 8 = 10.
      int notificationMedia = 0;
      if (this.ctrl.CheckBoxAppointmentByLetter.Checked)
      {
        notificationMedia += 2;
      }

      if (this.ctrl.CheckBoxAppointmentByEmail.Checked)
      {
        notificationMedia += 4;
      }

      if (this.ctrl.CheckBoxAppointmentBySMS.Checked)
      {
        notificationMedia += 8;
      }

      // The selected chair goes first and extras follow without duplicates. SetValuesOnForm reads
      // the first chair back as the primary, so this order must be kept.
      var chairs = new List<int>() { Convert.ToInt32(ctrl.ComboBoxChair.SelectedValue) };
      foreach (var chair in _OtherChairs)
        if (!chairs.Contains(chair.ChairId))
          chairs.Add(chair.ChairId);

      // Sibling booking IDs are sent only when the type allows merging, and never for an update
      // with the disconnect flag set.
      var siblingsBookings = IsBookingMergeAllowed ? ctrl.listViewSiblingsBookings.CheckedDataObjects.ToArray().Select(x => ((SiblingBooking)x).BookingId).ToList() : new List<int>();
      if (!IsNewBooking && disconnectSiblingsBookings)
      {
        siblingsBookings = new List<int>();
      }

      // OtherDentistIds drops the selected primary, which ButtonMoreDentists_Click adds to
      // _OtherDentists. PatientId is 0 when no patient is set. Siblings are sent only when
      // multi-booking is allowed, that is, for a new booking.
      TandBooking booking = new TandBooking {
        StartTime = startTime_,
        EndTime = endTime_,
        MeetingTime = meetingTime_,
        Status = Convert.ToInt32(status.Value),
        BookingTypeId = Convert.ToInt32(ctrl.ComboBoxBookingType.SelectedValue),
        Notes = this.ctrl.TextBoxNotes.Text,
        PatientId = this.Patient != null ? this.Patient.PatientId : 0,
        BookingText = this.ctrl.TextBoxBookingText.Text,
        PrimaryDentistId = Convert.ToInt32(this.ctrl.ComboBoxDentist.SelectedValue),
        Emergency = this.ctrl.CheckBoxEmergency.Checked,
        ChairIds = chairs,
        OtherDentistIds = this._OtherDentists
          .Select(x => x.DentistId)
          .Where(x => x != Convert.ToInt32(this.ctrl.ComboBoxDentist.SelectedValue))
          .ToList(),
        NotificationMedia = notificationMedia,
        SiblingsBookingId = _BDO != null ? _BDO.SiblingsBookingId : null,
        RequestHealthSchema = this.ctrl.checkBoxRequestHealthSchema.Checked,
        PatientResponse = this.ctrl.TextBoxPatientResponse.Text,
        SelectedSiblings = IsMultiBookAllowed ? this.ctrl.listViewSiblings.CheckedDataObjects.ToArray()
                .Select(x => ((FamilyMemberObject)x).PatientId)
                .ToList() : new List<int>(),
        SiblingsBookings = siblingsBookings,
        TotalBookingsTime = GetTotalBookingsTime()
      };
      // Only an update carries the booking ID; a new booking's ID comes from the post response.
      if (IsNewBooking == false)
        booking.Id = _BDO.BookingId;

      return
        booking;
    }

    /// <summary>
    /// The time needed covers this booking, one copy per checked sibling, and every checked sibling
    /// booking. Example: 30 minutes, two checked siblings and checked sibling bookings of 20 and 15
    /// minutes give 30 + 60 + 35 = 125. int.Parse relies on the mirrored duration text being a
    /// whole number.
    /// </summary>
    private int GetTotalBookingsTime()
    {
      int totalBookingsTime = int.Parse(ctrl.TextBoxDurationFind.Text);
      if (IsMultiBookAllowed)
      {
        totalBookingsTime += (totalBookingsTime * this.ctrl.listViewSiblings.CheckedItems.Count);
      }
      if (IsBookingMergeAllowed)
      {
        var siblingsBookingsDuration = ctrl.listViewSiblingsBookings.CheckedDataObjects.ToArray().Sum(x => ((SiblingBooking)x).Duration);
        totalBookingsTime += siblingsBookingsDuration;
      }
      return totalBookingsTime;
    }

    /// <summary>
    /// No selection or an entry with empty text means no restriction (0). Otherwise the keyword's
    /// Value is the mask. WeekMask below works the same way.
    /// </summary>
    private int HourMask
    {
      get
      {
        KeywordItem keyword = (KeywordItem)this.ctrl.ComboBoxHourMask.SelectedItem;
        if (keyword == null)
        {
          return 0;
        }
        if (keyword.Text == "")
        {
          return 0;
        }
        return Int32.Parse(keyword.Value);
      }
    }

    private int WeekMask
    {
      get
      {
        KeywordItem keyword = (KeywordItem)this.ctrl.ComboBoxWeekMask.SelectedItem;
        if (keyword == null)
        {
          return 0;
        }
        if (keyword.Text == "")
        {
          return 0;
        }
        return Int32.Parse(keyword.Value);
      }
    }

    /// <summary>
    /// One bit per checked weekday, from Sunday = 1 to Saturday = 64. Example: Monday and Friday
    /// give 2 + 32 = 34. LookupPatientName decodes a patient's preferred days with the same bits.
    /// </summary>
    private int DayMask
    {
      get
      {
        int ret = 0;
        if (this.ctrl.CheckBoxSunday.Checked)
        {
          ret++;
        }
        if (this.ctrl.CheckBoxMonday.Checked)
        {
          ret += 2;
        }
        if (this.ctrl.CheckBoxTuesday.Checked)
        {
          ret += 4;
        }
        if (this.ctrl.CheckBoxWednesday.Checked)
        {
          ret += 8;
        }
        if (this.ctrl.CheckBoxThursday.Checked)
        {
          ret += 16;
        }
        if (this.ctrl.CheckBoxFriday.Checked)
        {
          ret += 32;
        }
        if (this.ctrl.CheckBoxSaturday.Checked)
        {
          ret += 64;
        }
        return ret;
      }
    }

    /// <summary>
    /// A duration of "0" or empty blocks the search. A search start before today needs a Yes. Both
    /// find buttons check this before calling FindTimeSlots.
    /// </summary>
    private bool ValidateSearch
    {
      get
      {
        if (this.ctrl.TextBoxDurationFind.Text == "0" || this.ctrl.TextBoxDurationFind.Text == "")
        {
          this.DisplayUserMessage("Varighed på søgningen skal være større end 0 minutter!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
          return false;
        }
        if (this.SearchTimeIsBefore)
        {
          if (this.DisplayUserMessage("Det valgte starttidspunkt er før nu." + Environment.NewLine + Environment.NewLine + "Vil du udføre søgningen alligevel?", MessageBoxButtons.YesNo) != DialogResult.Yes)
          {
            return false;
          }
        }
        return true;
      }
    }

    /// <summary>
    /// Compares with today at midnight, so any time on today's date does not count as before.
    /// </summary>
    private bool SearchTimeIsBefore
    {
      get
      {
        if (this.ctrl.DateTimePickerBookingOffsetStartDate.Value.CompareTo(DateTime.Today) < 0)
        {
          return true;
        }
        return false;
      }
    }

    /// <summary>
    /// The criteria use the current dentist and chair, the total time from GetTotalBookingsTime and
    /// the clinic when one is set. A chair value of -1 widens the search to every chair in
    /// _ChairList. Several results go to the pick list, exactly one is applied directly, and none
    /// gives a message naming the dentist and chair.
    /// </summary>
    private void FindTimeSlots(int count, DateTime startTime, int hourMask = 0, int dayMask = 0, int weekMask = 0)
    {
      formGenericListDialog = new FormGenericListDialog(new string[] { "Tid", "Dag", "Varighed", "Behandler", "Stol" });
      formGenericListDialog.listViewMain.SetColumnType(formGenericListDialog.listViewMain.Columns[0], typeof(DateTime));
      formGenericListDialog.Text = "Vælg tid";

      string dentistId = this.ctrl.ComboBoxDentist.SelectedValue.ToString();
      string chairSelected = this.ctrl.ComboBoxChair.SelectedValue.ToString();
      TimeSlotCriteria tsc = new TimeSlotCriteria {
        StartDate = startTime,
        Duration = GetTotalBookingsTime(),
        DentistId = int.Parse(dentistId),
        ChairId = int.Parse(chairSelected),
        Count = count,
        HourMask = hourMask,
        DayMask = dayMask,
        WeekMask = weekMask,
        Owner = PrireRel.Framework.Statics.CurrentUser.UserId.ToString(),
        ResultType = ReservationResultType.NextAvailableTime
      };

      if (this.ctrl.ControlClinicSelector1.Clinic != null)
      {
        tsc.ClinicId = this.ctrl.ControlClinicSelector1.Clinic.ClinicId;
      }

      if (tsc.ChairId == -1)
      {
        tsc.ChairIds = _ChairList.Select(x => ((ChairObject)x).ChairId).ToList();
      }

      var availableTimes = _reservationApi.PostReservations(tsc);
      if (availableTimes.Any())
      {
        foreach (AvailableTime at in availableTimes)
        {
          var newStartTime = at.TimeSlot.StartTime;
          string[] labels = { newStartTime.ToString("dd/MM-yyyy HH:mm"), newStartTime.ToString("ddd"), at.TimeSlot.Length.ToString(), at.Dentist.Name, at.Chair.Name };
          ListViewItem item = new ListViewItem(labels)
          {
            Tag = new TimeSlotObject()
            {
              StartTime = at.TimeSlot.StartTime,
              ChairId = at.Chair.ChairId,
              Length = at.TimeSlot.Length,
              DentistId = at.Dentist.DentistId
            }
          };
          formGenericListDialog.AddListItem(item);
        }
        if (availableTimes.Count() > 1)
        {
          // A global setting chooses between a modal list and one that only locks the parent form.
          // Both paths end in FormGenericListDialogClosed, directly or as the callback.
          if (DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "FindAvailableTimeDialogLocksAllOtherWindows"))
          {
            formGenericListDialog.ShowDialog(this.ctrl.FindForm());
            FormGenericListDialogClosed();
          }
          else
          {
            PrireRel.Framework.Extensions.ShowWithParentFormLock(formGenericListDialog, this.ctrl.FindForm(), FormGenericListDialogClosed);
          }
        }
        else
        {
          UpdateBookingWithTimeslot(new TimeSlotObject()
          {
            StartTime = availableTimes[0].TimeSlot.StartTime,
            ChairId = availableTimes[0].Chair.ChairId,
            Length = availableTimes[0].TimeSlot.Length,
            DentistId = availableTimes[0].Dentist.DentistId
          });
        }
      }
      else
      {
        string errorMsg = "Der findes ingen ledige tider";
        if (this.ctrl.ComboBoxDentist.Text != "")
        {
          errorMsg = errorMsg + " for " + this.ctrl.ComboBoxDentist.Text;
        }
        if (this.ctrl.ComboBoxChair.Text != "")
        {
          errorMsg = errorMsg + " for " + this.ctrl.ComboBoxChair.Text;
        }
        errorMsg = errorMsg + ".";
        MessageBox.Show(errorMsg, "Find ledige tider", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);        
      }
    }

    /// <summary>
    /// After OK, the selected slot is applied to this form. When several are selected, the rest are
    /// opened in new windows.
    /// </summary>
    private void FormGenericListDialogClosed()
    {
      if (formGenericListDialog.DialogResult == DialogResult.OK)
      {
        if (formGenericListDialog.ListItemSelected() != null)
        {
          TimeSlotObject slot = (TimeSlotObject)formGenericListDialog.ListItemSelected().Tag;
          this.UpdateBookingWithTimeslot(slot);
        }

        if (formGenericListDialog.CountListItemsSelected > 1)
        {
          OpenNewBookingsForEditInBackground(formGenericListDialog.ListItemsSelected());
        }
      }
    }

    /// <summary>
    /// The first selected slot is skipped because it was applied to this form. Each other slot
    /// opens a new copy of this window with patient, slot, type and status. The windows are
    /// staggered 16 pixels up and left per remaining item. Example: three selected give offsets of
    /// 32 and then 16. TopMost is reset in finally even if a launch throws.
    /// </summary>
    private void OpenNewBookingsForEditInBackground(System.Windows.Forms.ListView.SelectedListViewItemCollection col)
    {
      if (col.Count == 1)
      {
        return;
      }

      int left = col.Count;
      bool first = true;

      try
      {
        ctrl.FindForm().TopMost = true;
        foreach (ListViewItem item in col)
        {
          if (first)
          {
            first = false;
            continue;
          }

          TimeSlotObject tlo = (TimeSlotObject)item.Tag;
          FunctionArguments args = new FunctionArguments();

          if (this.patient != null)
          {
            args.Add(CONST_ARG_PATIENTOBJECT, patient);
          }
          args.Add(CONST_ARG_CHAIRID, tlo.ChairId);
          args.Add(CONST_ARG_DENTISTID, tlo.DentistId);
          args.Add(CONST_ARG_DURATION, Convert.ToDouble(tlo.Length));
          args.Add(CONST_ARG_DATE, tlo.StartTime);
          args.Add(CONST_ARG_STARTTIME, tlo.StartTime);
          if (this.ctrl.ComboBoxBookingType.SelectedValue != null)
          {
            args.Add(CONST_ARG_BOOKINGTYPEID, int.Parse(this.ctrl.ComboBoxBookingType.SelectedValue.ToString()));
          }
          if (this.ctrl.ComboBoxStatus.SelectedValue != null)
          {
            args.Add(CONST_ARG_BOOKINGSTATUSID, int.Parse(this.ctrl.ComboBoxStatus.SelectedValue.ToString()));
          }
          left--;
          args.Add(CONST_ARG_POSITION_TOP, this.ctrl.FindForm().Top - (16 * left));
          args.Add(CONST_ARG_POSITION_LEFT, this.ctrl.FindForm().Left - (16 * left));
          LaunchFunctionEventAgrs function = new LaunchFunctionEventAgrs("M212", args);
          Statics.UIPLinker.LaunchUIP(function);
        }
      }
      finally
      {
        ctrl.FindForm().TopMost = false;
      }
    }

    /// <summary>
    /// Repeating the booking for siblings needs both a new booking and a type that allows
    /// multi-booking.
    /// </summary>
    private bool IsMultiBookAllowed
    {
      get
      {
        return IsNewBooking && IsBookingMergeAllowed;
      }
    }

    /// <summary>
    /// True only for a real selected type, not the "-1" entry, whose AllowMultiBook is set.
    /// </summary>
    private bool IsBookingMergeAllowed
    {
      get
      {
        BookingTypeObject bookingTypeObject = (BookingTypeObject)this.ctrl.ComboBoxBookingType.SelectedItem;
        return (bookingTypeObject != null && bookingTypeObject.UniqueKey != "-1" && bookingTypeObject.AllowMultiBook);
      }
    }

    /// <summary>
    /// Setting the start picker also moves the meeting time through its handler. SetSingleDentist
    /// makes sure the slot's dentist is in the combo before it is selected. The clinic is switched
    /// last, and only when the slot's chair is in _ChairList.
    /// </summary>
    private void UpdateBookingWithTimeslot(TimeSlotObject timeSlotObject)
    {
      this.ctrl.TextBoxWarnings.Text = "";
      this.ctrl.DateTimePickerStartTime.Value = timeSlotObject.StartTime;
      this.ctrl.DateTimePickerDate.Value = timeSlotObject.StartTime;
      this.SetSingleDentist(timeSlotObject.DentistId);
      this.ctrl.ComboBoxDentist.SelectedValue = timeSlotObject.DentistId.ToString();
      this.ctrl.ComboBoxChair.SelectedValue = timeSlotObject.ChairId.ToString();

      DataObject chair = _ChairList.FirstOrDefault(x => ((ChairObject)x).ChairId == timeSlotObject.ChairId);
      if (chair != null)
      {
        this.ctrl.ControlClinicSelector1.ClinicId = ((ChairObject)chair).ClinicId;
      }
    }

    /// <summary>
    /// An 11-character CPR has its dashes stripped. Example: "123456-7890" becomes "1234567890".
    /// Assigning Text raises this handler again, and that inner call does the lookup, so the outer
    /// call only moves the caret to the end and returns.
    /// </summary>
    private void TextBoxCpr_TextChanged(object sender, EventArgs e)
    {
      if (this.ctrl.TextBoxCpr.Text.Length == 11)
      {
        this.ctrl.TextBoxCpr.Text = this.ctrl.TextBoxCpr.Text.Replace("-", "");
        if (this.ctrl.TextBoxCpr.Text.Length == 10)
        {
          this.ctrl.TextBoxCpr.SelectionStart = this.ctrl.TextBoxCpr.Text.Length;
          return;
        }
      }
      LookupPatientName();
    }

    /// <summary>
    /// Reloads the patient only when the valid CPR differs from the current patient's. If nothing
    /// is found, Patient becomes null and the fields are left as they are. The notification boxes
    /// are cleared and, for a new booking only, set from the patient's media bits (2 letter, 4
    /// email, 8 SMS). For an existing booking, SetValuesOnForm sets them afterwards.
    /// </summary>
    private void LookupPatientName()
    {
      if (this.ctrl.TextBoxCpr.Text != "" && PrireRel.Framework.Validators.IsCPRValid(this.ctrl.TextBoxCpr.Text))
      {
        if (this.ctrl.TextBoxCpr.Text != this.patient?.Cpr)
        {
          PatientObject p = PatientHelper.GetPatientByCPR(this.ctrl.TextBoxCpr.Text.Replace("-", ""));
          this.Patient = p;
          if (p == null)
          {
            return;
          }
        }
  
        this.ctrl.TextBoxPatientName.Text = this.Patient.FullName;
        this.RetrievedCpr = this.Patient.Cpr;
        if (this.Patient.Email != null)
        {
          this.ctrl.TextBoxPatientEmail.Text = this.Patient.Email;
        }
        else
        {
          this.ctrl.TextBoxPatientEmail.Text = "";
        }
        if (this.Patient.MobilePhonenumber != null)
        {
          this.ctrl.TextBoxPatientMobile.Text = this.Patient.MobilePhonenumber;
        }
        else
        {
          this.ctrl.TextBoxPatientMobile.Text = "";
        }
        if (this.Patient.PreferredTime != null)
        {
          if (this.ctrl.ComboBoxHourMask.ContainsValue(this.Patient.PreferredTime.Value.ToString()))
          {
            this.ctrl.ComboBoxHourMask.SelectedValue = this.Patient.PreferredTime.Value.ToString();
          }
          else
          {
            log.Warn("invalid PreferredTime value found in patient with id : " + this.Patient.PatientId.ToString() + ", skipping default set.");
          }
        }
        if (this.Patient.PreferredDayEqualWeeks != null)
        {
          if (this.ctrl.ComboBoxWeekMask.ContainsValue(this.Patient.PreferredDayEqualWeeks.Value.ToString()))
          {
            this.ctrl.ComboBoxWeekMask.SelectedValue = this.Patient.PreferredDayEqualWeeks.Value.ToString();
          }
          else
          {
            log.Warn("invalid PreferredDayEqualWeeks value found in patient with id : " + this.Patient.PatientId.ToString() + ", skipping default set.");
          }
        }
        if (this.Patient.PreferredDay != null)
        {
          int days = this.Patient.PreferredDay.Value;
          this.ctrl.CheckBoxSunday.Checked = ((days & 1) != 0);
          this.ctrl.CheckBoxMonday.Checked = ((days & 2) != 0);
          this.ctrl.CheckBoxTuesday.Checked = ((days & 4) != 0);
          this.ctrl.CheckBoxWednesday.Checked = ((days & 8) != 0);
          this.ctrl.CheckBoxThursday.Checked = ((days & 16) != 0);
          this.ctrl.CheckBoxFriday.Checked = ((days & 32) != 0);
          this.ctrl.CheckBoxSaturday.Checked = ((days & 64) != 0);
        }
        this.ctrl.CheckBoxAppointmentByEmail.Checked = false;
        this.ctrl.CheckBoxAppointmentByLetter.Checked = false;
        this.ctrl.CheckBoxAppointmentBySMS.Checked = false;
        if (this.IsNewBooking)
        {
          int medias = (Patient.InductionMediaid == null) ? 0 : (int)this.Patient.InductionMediaid;
          this.ctrl.CheckBoxAppointmentByEmail.Checked = ((medias & 4) != 0);
          this.ctrl.CheckBoxAppointmentBySMS.Checked = ((medias & 8) != 0);
          this.ctrl.CheckBoxAppointmentByLetter.Checked = ((medias & 2) != 0);
        }
      }
      else
      {
        this.ctrl.TextBoxPatientName.Text = "";
        this.ctrl.CheckBoxAppointmentByEmail.Checked = false;
        this.ctrl.CheckBoxAppointmentByLetter.Checked = false;
        this.ctrl.CheckBoxAppointmentBySMS.Checked = false;
        this.ctrl.TextBoxPatientEmail.Text = "";
        this.ctrl.TextBoxPatientMobile.Text = "";
      }
    }

    /// <summary>
    /// Unsaved changes can be saved first, or the clone cancelled. The copy starts now, with the
    /// current duration, the meeting time at the start, status 100 and no warnings. It is shown
    /// through SetValuesOnForm, after which _BDO is cleared, so the next save posts it as a new
    /// booking and the title becomes "Ny aftale".
    /// </summary>
    private void ButtonCloneBooking_Click(object sender, EventArgs e)
    {
      if (IsDirty)
      {
        DialogResult dr = MessageBox.Show("Gem ændringer først?", "Aftale kopi", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
        if (dr == DialogResult.Cancel)
        {
          return;
        }
        else if (dr == DialogResult.Yes)
        {
          bool saveRet = this.SaveBooking(false);
          if (!saveRet)
          {
            return;
          }
        }
      }

      this._BDO = (BookingObject)_BDO.Clone();
      this._BDO.StartTime = System.DateTime.Now;
      DateTime tempBookingEndTime = this._BDO.StartTime;
      tempBookingEndTime = tempBookingEndTime.AddMinutes(Double.Parse(this.ctrl.TextBoxDuration.Text));
      this._BDO.EndTime = tempBookingEndTime;
      this._BDO.MeetingTime = this._BDO.StartTime;
      this._BDO.Status = 100;
      this._BDO.Warnings = "";
      SetValuesOnForm();
      BookingTypeObject bt = (BookingTypeObject)DataManagerFactory.BookingTypeDataManager.GetObjectByID(this._BDO.BookingTypeId.ToString());
      if (bt != null)
      {
        if (bt.DefaultBookingOffset != null)
        {
          this.ctrl.DateTimePickerBookingOffsetStartDate.Value = this.ctrl.DateTimePickerStartTime.Value.AddDays((double)bt.DefaultBookingOffset.Value);
        }
      }
      this._BDO = null;
    }

    /// <summary>
    /// A meeting time after the start is clamped to the start, and the offset becomes start minus
    /// meeting. Example: start 10:00 with meeting 10:20 becomes 10:00 with offset 0; meeting 09:40
    /// gives 20 minutes. The value written back carries a fixed date, but CreateBookingRequest
    /// reads only its hour and minute.
    /// </summary>
    private void DateTimePickerMeetingTime_ValueChanged(object sender, EventArgs e)
    {
      DateTime startTime = this.ctrl.DateTimePickerStartTime.Value;
      DateTime referenceStartTime = new DateTime(1970, 01, 01, startTime.Hour, startTime.Minute, 0);
      DateTime meetingTimeFromPicker = new DateTime(1970, 01, 01, this.ctrl.DateTimePickerMeetingTime.Value.Hour, this.ctrl.DateTimePickerMeetingTime.Value.Minute, 0);

      if (meetingTimeFromPicker > referenceStartTime)
      {
        meetingTimeFromPicker = referenceStartTime;
      }

      StartTimeMeetingTimeOffset = referenceStartTime.Subtract(meetingTimeFromPicker);

      this.ctrl.DateTimePickerMeetingTime.Value = meetingTimeFromPicker;
    }

    /// <summary>
    /// Offers every chair in _ChairList except the current extras and the selected chair, with the
    /// extras preselected. Unlike the dentist dialog, the selected chair is not added back
    /// afterwards, because CreateBookingRequest puts it first anyway.
    /// </summary>
    private void ButtonMoreChairs_Click(object sender, EventArgs e)
    {
      List<ChairObject> chairList = new List<ChairObject>();

      foreach (DataObject obj in this._ChairList)
      {
        ChairObject ch = (ChairObject)obj;
        chairList.Add(ch);
      }

      foreach (ChairObject ch in this._OtherChairs)
      {
        foreach (DataObject obj in this._ChairList)
        {
          ChairObject c = (ChairObject)obj;
          if (c.ChairId == ch.ChairId)
          {
            chairList.Remove(c);
          }
        }
      }

      foreach (ChairObject c in chairList)
      {
        if (c.ChairId == int.Parse(this.ctrl.ComboBoxChair.SelectedValue.ToString()))
        {
          chairList.Remove(c);
          break;
        }
      }

      dynamic dialog = Activator.CreateInstance(Framework.Statics.FormSelectChairsType, chairList, this._OtherChairs.GetRange(0, this._OtherChairs.Count));
      if (dialog.ShowDialog(this.ctrl.FindForm()) == DialogResult.OK)
      {
        this._OtherChairs = dialog._SelectedList;
        this.ctrl.ButtonMoreChairs.Text = "Flere...(" + this._OtherChairs.Count + ")";
      }

      dialog.Dispose();
    }

    private void ComboBoxChair_SelectedIndexChanged(object sender, EventArgs e)
    {
      UpdateFindTimeSlotButtons();
    }

    private void ComboBoxDentist_SelectedIndexChanged(object sender, EventArgs e)
    {
      UpdateFindTimeSlotButtons();
    }

    /// <summary>
    /// Enter in the CPR or name box saves when that box is empty and otherwise opens the patient
    /// search. The save result is not used to complete the function, so the window stays open after
    /// that save.
    /// </summary>
    private void TextBoxPatientCprAndName_KeyDown(object sender, KeyEventArgs e)
    {
      if (e.KeyCode == Keys.Return)
      {
        string searchText = "";
        if (sender == ctrl.TextBoxCpr)
        {
          searchText = this.ctrl.TextBoxCpr.Text;
        }
        else if (sender == ctrl.TextBoxPatientName)
        {
          searchText = this.ctrl.TextBoxPatientName.Text;
        }

        if (searchText == "")
        {
          this.SaveBooking(false);
          return;
        }
        this.ctrl.ButtonFindPatient.PerformClick();
      }
    }

    /// <summary>
    /// The checks run in this order and stop at the first failure. An invalid CPR is refused. An
    /// empty CPR, or one that matched no patient, needs a Yes. Then a type, an integer non-zero
    /// duration, a dentist, a chair and a status are required. Example: a duration of "45.5" fails
    /// the integer check.
    /// </summary>
    private bool validateForm()
    {
      if (this.ctrl.TextBoxCpr.Text != "" && !PrireRel.Framework.Validators.IsCPRValid(this.ctrl.TextBoxCpr.Text))
      {
        Statics.MessageHandler.ShowMessage("CPR nummer indeholder en ugyldig værdi.", "Aftale", System.Windows.Forms.MessageBoxIcon.Error);
        return false;
      }

      if (this.ctrl.TextBoxCpr.Text == "")
      {
        if (MessageBox.Show("CPR nummer er ikke udfyldt. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) == DialogResult.No)
        {
          return false;
        }
      }
      else
      {
        if (this.RetrievedCpr == "")
        {
          if (MessageBox.Show("CPR nummeret tilhører ikke en person fra stamdata. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) == DialogResult.No)
          {
            return false;
          }
        }
      }

      if (this.ctrl.ComboBoxBookingType.SelectedValue == null || this.ctrl.ComboBoxBookingType.SelectedValue.ToString() == "-1")
      {
        Statics.MessageHandler.ShowMessage("Der skal vælges en aftaletype.", "Aftale", System.Windows.Forms.MessageBoxIcon.Hand);
        return false;
      }

      int duration;
      if (!Int32.TryParse(this.ctrl.TextBoxDuration.Text, out duration))
      {
        Statics.MessageHandler.ShowMessage("Varighed skal være et tal.", "Aftale", System.Windows.Forms.MessageBoxIcon.Hand);
        return false;
      }

      if (duration == 0)
      {
        Statics.MessageHandler.ShowMessage("Varighed kan ikke være 0.", "Aftale", System.Windows.Forms.MessageBoxIcon.Hand);
        return false;
      }

      if (this.ctrl.ComboBoxDentist.SelectedValue == null || this.ctrl.ComboBoxDentist.SelectedValue.ToString() == "-1")
      {
        Statics.MessageHandler.ShowMessage("Der skal vælges en behandler.", "Aftale", System.Windows.Forms.MessageBoxIcon.Hand);
        return false;
      }

      if (this.ctrl.ComboBoxChair.SelectedValue == null || this.ctrl.ComboBoxChair.SelectedValue.ToString() == "-1")
      {
        Statics.MessageHandler.ShowMessage("Der skal vælges en stol.", "Aftale", System.Windows.Forms.MessageBoxIcon.Hand);
        return false;
      }

      if (this.ctrl.ComboBoxStatus.SelectedValue == null)
      {
        Statics.MessageHandler.ShowMessage("Der skal vælges en aftalestatus.", "Aftale", System.Windows.Forms.MessageBoxIcon.Hand);
        return false;
      }

      return true;
    }

    private void ComboBoxBookingType_KeyDown(object sender, KeyEventArgs e)
    {
      if (e.KeyCode == Keys.Return)
      {
        this.SetBookingType();
      }
    }

    private void OnEscape(object sender, EventArgs e)
    {
      if (QueryClose() == true)
      {
        Close();
      }
    }

    /// <summary>
    /// Any change marks the form dirty. On the patient tab, a change to anything but booking text
    /// or notes also sets the flag that disconnects sibling bookings on the next update.
    /// </summary>
    private void guiWatcher1_ContentChanged(object sender, EventArgs e)
    {
      if (ctrl.TabControlEntity.SelectedTab == ctrl.tabPagePatient)
      {
        if (!ReferenceEquals(sender, ctrl.TextBoxBookingText) && !ReferenceEquals(sender, ctrl.TextBoxNotes))
        {
          disconnectSiblingsBookings = true;
        }
      }
      this.IsDirty = true;
    }

    /// <summary>
    /// The box is unchecked and cannot be clicked when there is no patient or the patient does not
    /// allow the request. Otherwise, for a chosen type with a limit, a limit of 0 always checks it.
    /// A limit N checks it when no health schema entry exists or the last one is more than N days
    /// before the start picker value. Example: N = 365 and 400 days since the last entry give
    /// checked.
    /// </summary>
    private void RefreshRequestHealthSchemaCheckbox()
    {
      if (this.patient == null || !this.patient.AllowHealthSchemaRequest)
      {
        this.ctrl.checkBoxRequestHealthSchema.Checked = false;
        this.ctrl.checkBoxRequestHealthSchema.AutoCheck = false;
        this.ctrl.checkBoxRequestHealthSchema.TabStop = false;
        this.ctrl.toolTipCtrl.SetToolTip(this.ctrl.checkBoxRequestHealthSchema, "Anmodningen om Helbredsskema ej mulig på denne patient pga. et fravalg på Stamkortet, fanebladet Patientstatus.");
      }
      else
      {
        this.ctrl.toolTipCtrl.SetToolTip(this.ctrl.checkBoxRequestHealthSchema, "");
        this.ctrl.checkBoxRequestHealthSchema.AutoCheck = true;
        this.ctrl.checkBoxRequestHealthSchema.TabStop = true;
        if (this.ctrl.ComboBoxBookingType.SelectedIndex > 0)
        {
          BookingTypeObject bookingType = (BookingTypeObject)this.ctrl.ComboBoxBookingType.SelectedItem;
          if (bookingType.RequestHealthSchema != null)
          {
            if (bookingType.RequestHealthSchema == 0)
            {
              this.ctrl.checkBoxRequestHealthSchema.Checked = true;
            }
            else
            {
              log.Debug("patientid=" + this.patient.PatientId);
              int requestHealthSchemaTimeLimit = (int)bookingType.RequestHealthSchema;
              log.Debug("bookingTypeDayLimit=" + requestHealthSchemaTimeLimit);

              DateTime? lastsave = JournalHelper.ResolveLatestHealthSchemaEntry(this.patient.PatientId);
              log.Debug("lastsave=" + lastsave);

              if (lastsave == null)
              {
                this.ctrl.checkBoxRequestHealthSchema.Checked = true;
              }
              else
              {
                DateTime compareTime = this.ctrl.DateTimePickerStartTime.Value;
                log.Debug("compareTime=" + compareTime);

                double daysSincePatientFilledLastHealthSchema = compareTime.Subtract(lastsave.Value).TotalDays;
                log.Debug("daysSincePatientFilledLastHealthSchema=" + daysSincePatientFilledLastHealthSchema);
                if (daysSincePatientFilledLastHealthSchema > requestHealthSchemaTimeLimit)
                {
                  this.ctrl.checkBoxRequestHealthSchema.Checked = true;
                }
                else
                {
                  this.ctrl.checkBoxRequestHealthSchema.Checked = false;
                }
              }
            }
          }
        }
      }
    }

    /// <summary>
    /// The window's minimum size follows the control's preferred size.
    /// </summary>
    public override System.Drawing.Size MinimumSize 
    {
      get
      {
        return ctrl.PreferredSize;
      }
    }  
  }
}
