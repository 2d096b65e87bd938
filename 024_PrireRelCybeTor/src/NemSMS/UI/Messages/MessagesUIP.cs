/*
 * Runs the messages function for one person: it creates a MessagesControl, loads that person's
 * outgoing DKAL messages by CPR and their e-mail and SMS booking notifications by entity ID, and
 * shows both in one list. Each list's DataListChanged and the control's FilterChanged lead to
 * PopulateMessageList, which rebuilds every row. The activity-notification option changes two
 * things at once: it adds booking notifications to the rows and lifts the bookingId filter on the
 * DKAL query. Open and Create requests become launches of function M1110.
 */
using System.Collections.Generic;
using System.Linq;
using PrireRel.Data.Filters;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.NemSMS.DL;
using PrireRel.Interfaces;

namespace PrireRel.CybeTor.NemSMS.UI.Messages
{
    public class MessagesUIP : BaseUIP
    {
        private MessagesControl ctrl;
        private DataObject dataObject;
        private DataList dkalDataList;
        private DataList notificationDataList;
        private DataFilterList dkalDataFilter;
        private DataList dentistDL;

        /// <summary>
        /// One shared instance, present in dkalDataFilter while activity notifications are hidden,
        /// so Ctrl_FilterChanged can remove and re-add the same object.
        /// </summary>
        private SingleFieldFilter dkalWithoutBooking = new SingleFieldFilter("bookingId", (string)null);

        public MessagesUIP()
            : base()
        {
            FunctionID = "F4600";
            FunctionName = "Beskeder";
        }

        /// <summary>
        /// Passes null args, so this overload ends in the NotSupportedException below.
        /// </summary>
        public override void startFunction()
        {
            this.startFunction((FunctionArguments)null);
        }

        /// <summary>
        /// The entityObject argument must be present and non-null; it is kept as a DataObject and
        /// cast to IPerson for its CPR and entity ID. The steps after the check create ctrl and
        /// both data lists before the first PopulateMessageList call at the end, which needs all
        /// three.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {        
            if (args != null && args.Contains("entityObject") && args["entityObject"] != null)
            {
                this.dataObject = (DataObject)args["entityObject"];
            }
            else
            {
                throw new System.NotSupportedException("entityObject arg required for messages UIP");
            }
            ctrl = new MessagesControl();
            MainControl = ctrl;

            ctrl.DockPadding.Top = 32;
            // Windows lays the anchored list out inside that padding, below the tab's title; Mono
            // leaves it at the top, under the title, so it is moved there.
            if (ctrl.listViewMessages.Top < ctrl.DockPadding.Top)
            {
                ctrl.listViewMessages.Top = ctrl.DockPadding.Top;
                // Shrinking by the same amount keeps the bottom edge fixed: top 0 and height 306
                // become 32 and 274, still ending at 306 above the button and checkbox.
                ctrl.listViewMessages.Height -= ctrl.DockPadding.Top;
            }

            ctrl.FilterChanged += this.Ctrl_FilterChanged;
            ctrl.Create += this.Ctrl_Create;
            ctrl.Open += this.Ctrl_Open;
            
            dkalDataFilter = new DataFilterList();
            dkalDataFilter.Add(new SingleFieldFilter("cpr", ((IPerson)dataObject).PersonCpr));
            // Starts with the bookingId filter applied, the state Ctrl_FilterChanged restores when
            // notifications are hidden.
            dkalDataFilter.Add(dkalWithoutBooking);

            dkalDataList = DataManagerFactory.DKALOutgoingMessageDataManager.GetDataList(dkalDataFilter);
            dkalDataList.DataListChanged += PopulateMessageList;

            DataFilterList bnFilter = new DataFilterList();
            bnFilter.Add(new SingleFieldFilter("entityId", ((IPerson)dataObject).EntityId));
            bnFilter.Add(new SingleFieldMultiValueFilter("bookingNotificationType", new List<int> {(int) BookingNotificationType.Email, (int) BookingNotificationType.SMS })); 
            notificationDataList = DataManagerFactory.BookingNotificationDataManager.GetDataList(bnFilter);
            notificationDataList.DataListChanged += PopulateMessageList;

            PopulateMessageList(null, null);
        }

        /// <summary>
        /// Launches one M1110 function per selected message, passing each under "MessageObject"; an
        /// empty selection launches nothing.
        /// </summary>
        private void Ctrl_Open(object sender, OpenEventArgs e)
        {
            foreach (MessageObject message in e.messages)
            {
                FunctionArguments args = new FunctionArguments();
                args.Add("MessageObject", message);

                LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M1110", args);
                this.OnFunctionLaunchRequest(this, eventArgs);
            }
        }

        /// <summary>
        /// Launches the same function for a new message, passing the person under "patientObject"
        /// instead of a message.
        /// </summary>
        private void Ctrl_Create(object sender, System.EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("patientObject", this.dataObject);

            LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M1110", args);
            this.OnFunctionLaunchRequest(this, eventArgs);
        }

        /// <summary>
        /// Uses the control's current state rather than e, then refreshes the DKAL list and
        /// rebuilds the rows explicitly.
        /// </summary>
        private void Ctrl_FilterChanged(object sender, FilterChangedEventArgs e)
        {
            if (ctrl.ShowActivityNotifications)
            {
                dkalDataFilter.Remove(dkalWithoutBooking);
            }
            else
            {
                dkalDataFilter.Add(dkalWithoutBooking);
            }
            dkalDataList.Refresh();
            PopulateMessageList(sender, null);
        }

        /// <summary>
        /// Rebuilds all rows from scratch: DKAL messages always, booking notifications only while
        /// the control's option is on. The dentist list is fetched once, on the first message, and
        /// kept for later calls.
        /// </summary>
        private void PopulateMessageList(object sender, DataListChangedEventArgs e)
        {
            List<MessageObject> messages = new List<MessageObject>();

            foreach (DataObject b in dkalDataList)
            {
                DKALOutgoingMessageDataObject msg = (DKALOutgoingMessageDataObject)b;

                MessageObject message = new MessageObject();
                if (this.dentistDL == null)
                {
                    this.dentistDL = DataManagerFactory.DentistDataManager.GetDataList();
                }
                message.CreateFromDKAL(msg, dentistDL);
                messages.Add(message);
            }

            if (ctrl.ShowActivityNotifications)
            {
                // Drops notifications already sent to a DKAL_ address and keeps all others; e.g.
                // "DKAL_12345" with status Sent is left out, but the same address with NotSent, or
                // an e-mail address with Sent, is kept.
                List<BookingNotificationObject> notifications = notificationDataList.ToList().ConvertAll(x => (BookingNotificationObject)x)
                    .Where(notification => !notification.ToAddress.Contains("DKAL_") || notification.Status != (int)NotificationStatus.Sent).ToList();

                foreach (BookingNotificationObject n in notifications)
                {
                    MessageObject message = new MessageObject();
                    if (this.dentistDL == null)
                    {
                        this.dentistDL = DataManagerFactory.DentistDataManager.GetDataList();
                    }
                    message.CreateFromBookingNotification(n, dentistDL);
                    messages.Add(message);
                }
            }

            // A new format object is passed each time and supplies the per-column strings.
            ctrl.listViewMessages.Populate(messages, new MessagesListViewFormat());
        }
    }
}
