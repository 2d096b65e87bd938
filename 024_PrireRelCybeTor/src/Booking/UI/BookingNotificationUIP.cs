/*
 * Shows a booking's notifications in a list control, loaded either from the data manager by
 * booking id or from a passed array of notification objects. The list's items, delete and cancel
 * buttons and an escape command are wired to handlers. startFunction must run before any handler,
 * because it creates the control they use. Delete removes each selected notification through the
 * data manager, and removes it from the view as well when the list has no bound data list.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;

using log4net;

using PrireRel.Data.Filters;
using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using BookingObject = PrireRel.CybeTor.Booking.DL.BookingObject;

namespace PrireRel.CybeTor.Booking.UI
{
    // Starts function: M214 - Booking notifications
    class BookingNotificationUIP : BlankContextUIPBase
    {
        /// <summary>
        /// Created in startFunction; every event handler reads it.
        /// </summary>
        private BookingNotificationsControl ctrl;

        /// <summary>
        /// Argument key for a single booking whose notifications are loaded.
        /// </summary>
        private const string CONST_ARG_BOOKINGOBJECT = "bookingObject";
        /// <summary>
        /// Argument key for an array of notification objects shown as given.
        /// </summary>
        private const string CONST_ARG_BOOKINGNOTIFICATIONOBJECTS = "bookingNotificationObjects";

        #region Logging
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #endregion

        public BookingNotificationUIP()
            : base()
        {
            this.FunctionID = "M214";
            this.FunctionName = "Aftale notifikationer";
        }

        #region startFunction
        /// <summary>
        /// Starts the BookingNotification MainControl.
        /// </summary>
        /// <remarks>
        /// This method must be overridden by UIP. It should either set the <code>MainControl</code> property or throw an exception.
        /// </remarks> 
        public override void startFunction()
        {
            // With null arguments no branch matches, so this overload ends in the
            // ApplicationException below.
            startFunction(null);
        }

        /// <summary>
        /// startFunction
        /// </summary>
        /// <param name="args"></param>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new BookingNotificationsControl();
            MainControl = ctrl;

            // The booking key is checked first, so when both keys are present the array is
            // ignored; a key holding null falls through to the next test.
            if (args != null && args.Contains(CONST_ARG_BOOKINGOBJECT) && args[CONST_ARG_BOOKINGOBJECT] != null)
            {
                BookingObject bookingObject = (BookingObject)args[CONST_ARG_BOOKINGOBJECT];
                // Filters on the "bookingId" field, passing the id as a string; the result is
                // bound, so the list keeps a DataList.
                var dataList = DataManagerFactory.BookingNotificationDataManager.GetDataList(new SingleFieldFilter("bookingId", bookingObject.BookingId.ToString()));
                ctrl.CLV.Bind(dataList, new BookingNotificationListViewFormat());
            }
            else if (args != null && args.Contains(CONST_ARG_BOOKINGNOTIFICATIONOBJECTS) && args[CONST_ARG_BOOKINGNOTIFICATIONOBJECTS] != null)
            {
                BookingNotificationObject[] bookingNotificationObjects = (BookingNotificationObject[])args[CONST_ARG_BOOKINGNOTIFICATIONOBJECTS];
                // Populated rather than bound, which the delete handler tells apart by a null
                // DataList.
                ctrl.CLV.Populate(bookingNotificationObjects, new BookingNotificationListViewFormat());
            }
            else
            {
                // MainControl is already set when this is thrown, and no handlers have been
                // attached.
                throw new ApplicationException(FunctionID + " requires a booking object or an array of notification objects.");
            }

            // Handlers are attached only after one of the load branches succeeded.
            ctrl.ButtonCancel.Click += new EventHandler(ButtonCancel_Click);
            ctrl.ButtonDelete.Click += new EventHandler(ButtonDelete_Click);
            ctrl.CLV.ItemActivate += new EventHandler(CLV_ItemActivate);

            this.MenuItemEscapeKey = new CommandBase();
            this.MenuItemEscapeKey.Click += new EventHandler(OnEscape);
        }
        #endregion

        #region On Escape
        /// <summary>
        /// When a user presses Escape, show if he or she really wants to terminate the UIP.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnEscape(object sender, EventArgs e)
        {
            // Closes only when QueryClose confirms.
            if (QueryClose() == true)
            {
                Close();
            }
        }
        #endregion

        #region Event Handlers
        private void CLV_ItemActivate(object sender, EventArgs e)
        {
            // One message box opens per selected notification, one after another.
            foreach (BookingNotificationObject bookingNotificationObject in ctrl.CLV.SelectedObjectsOfType<BookingNotificationObject>())
            {
                MessageBox.Show(bookingNotificationObject.Message);
            }
        }

        private void ButtonDelete_Click(object sender, EventArgs e)
        {
            foreach (BookingNotificationObject bookingNotificationObject in ctrl.CLV.SelectedObjectsOfType<BookingNotificationObject>())
            {
                DataManagerFactory.BookingNotificationDataManager.Remove(bookingNotificationObject);

                // Items shown from a bound data list are not removed from the view here.
                if (ctrl.CLV.DataList == null)
                    ctrl.CLV.Remove(bookingNotificationObject);
            }
        }

        private void ButtonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion
    }
}
