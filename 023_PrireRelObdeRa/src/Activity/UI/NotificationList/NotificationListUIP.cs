/*
 * Runs the notification list as a framework function: startFunction creates the control, fills its
 * list from the arguments, and only then wires the control's events to the handlers below. The
 * arguments must carry either an activityObject, whose booking's notifications are fetched and
 * bound, or a bookingNotificationObjects sequence, which is shown as given. Open displays each
 * selected message, Delete removes notifications through the data manager, and Cancel ends the
 * function with a Canceled status.
 */
using System;
using log4net;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.Data.Filters;
using System.Collections.Generic;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Activity.DL;

namespace PrireRel.ObdeRa.Activity.UI.NotificationList
{
    public class NotificationListUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private NotificationListControl ctrl;

        public NotificationListUIP()
        {
            FunctionID = "F9120";
            FunctionName = "Beskeder";
        }

        #region IFunctionUIP Members

        public override void startFunction()
        {
            // Passes null, which the overload rejects with NotSupportedException, so this entry
            // point cannot start the list on its own.
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new NotificationListControl();
            this.MainControl = ctrl;
            // By the time a null args throws, MainControl has already been set to the new control.
            if (args == null)
                throw new NotSupportedException("This requires activityObject or bookingNotificationObjects in args");
            if (args.Contains("activityObject"))
            {
                ActivityObject activityObject = (ActivityObject)args["activityObject"];
                // Notifications are filtered on bookingId, using the activity's BookingId
                // converted to text.
                var dataList = DataManagerFactory.BookingNotificationDataManager.GetDataList(new SingleFieldFilter("bookingId", activityObject.BookingId.ToString()));
                ctrl.listViewMain.Bind(dataList, new NotificationListViewFormat());

            }
            else if (args != null && args.Contains("bookingNotificationObjects") && args["bookingNotificationObjects"] != null)
            {
                IEnumerable<BookingNotificationObject> bookingNotificationObjects = (IEnumerable<BookingNotificationObject>)args["bookingNotificationObjects"];
                ctrl.listViewMain.Populate(bookingNotificationObjects, new NotificationListViewFormat());
            }
            else
            {
                throw new NotSupportedException("This requires a activityObject or bookingNotificationObjects in args");
            }

            // Handlers are attached only after the list is filled, so a failed lookup or cast
            // above leaves the control with no subscribers.
            ctrl.Cancel += new EventHandler(ctrl_Cancel);
            ctrl.Delete += Ctrl_Delete;
            ctrl.Open += Ctrl_Open;
        }


        /// <summary>
        /// Shows one message box per selected notification, one after another in the order given.
        /// </summary>
        private void Ctrl_Open(object sender, OpenEventArgs e)
        {
            foreach (BookingNotificationObject bookingNotificationObject in e.bookingNotificationObjects)
            {
                MessageBox.Show(bookingNotificationObject.Message);
            }
        }

        private void Ctrl_Delete(object sender, DeleteEventArgs e)
        {
            foreach (BookingNotificationObject bookingNotificationObject in e.bookingNotificationObjects)
            {
                DataManagerFactory.BookingNotificationDataManager.Remove(bookingNotificationObject);
                // The view row is removed here only when listViewMain has no DataList; a view that
                // has a DataList is not changed by this loop.
                if (this.ctrl.listViewMain.DataList == null)
                    this.ctrl.listViewMain.Remove(bookingNotificationObject);

            }
        }

        private void ctrl_Cancel(object sender, System.EventArgs e)
        {
            // Reports completion to the base class with a Canceled status.
            FunctionCompleteEventArgs eArgs = new FunctionCompleteEventArgs();
            eArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, eArgs);
        }

        #endregion
    }
}
