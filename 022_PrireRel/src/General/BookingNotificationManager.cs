/*
 * Manages booking notifications through the shared data manager, supplying the XML command names
 * for create, find, update and remove and the object type used for results and criteria. When
 * built with a booking manager, it listens to that manager's cache changes and clears its own
 * criteria cache. ScheduleNotifications sends booking ids to the server as one comma-separated
 * string and parses the returned notifications. It then refreshes the affected bookings in the
 * booking manager.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using System.Xml;
using static PrireRel.Data.Statics;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General
{
    public class BookingNotificationManager
        : PrireRel.Data.DataManager
    {

        public const string XML_COMMAND_UPDATE = "SaveBookingNotification";
        public const string XML_COMMAND_CREATE = "CreateBookingNotification";
        public const string XML_COMMAND_REMOVE = "RemoveBookingNotification";
        public const string XML_COMMAND_FIND = "FindBookingNotifications";
        public const string XML_COMMAND_SCHEDULE_NOTIFICATIONS = "ScheduleBookingNotifications";
        /// <summary>
        /// This is null when the parameterless constructor is used, and then no cache listening and
        /// no booking reload after scheduling take place.
        /// </summary>
        private BookingManager bookingDataManager;

        public BookingNotificationManager()
        {
        }

        /// <summary>
        /// Wires the booking manager's cache event to the handler below, so later booking cache
        /// changes reset this manager's criteria cache.
        /// </summary>
        public BookingNotificationManager(BookingManager bookingDataManager)
        {
            this.bookingDataManager = bookingDataManager;
            this.bookingDataManager.CacheDataChanged += new System.EventHandler<PrireRel.Data.CacheDataChangedEventArgs>(bookingDataManager_CacheDataChanged);
        }

        private void bookingDataManager_CacheDataChanged(object sender, PrireRel.Data.CacheDataChangedEventArgs args)
        {
            // Only a change that carries at least one item clears this manager's cached query
            // results; an empty change leaves them in place.
            if (args.Items.Count > 0)
            {
                ClearCriteriaCache();
            }
        }

        protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
        {
            return new PrireRel.Data.XMLCommands.CreateCommand(XML_COMMAND_CREATE);
        }

        protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
        {
            return new PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_FIND);
        }

        protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
        {
            return new PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
        {
            return new PrireRel.Data.XMLCommands.UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override PrireRel.Data.DataObject GetNewDataObject()
        {
            return new BookingNotificationObject();
        }

        /// <summary>
        /// Criteria and results use the same type, so find criteria are built on a
        /// BookingNotificationObject.
        /// </summary>
        protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
        {
            return new BookingNotificationObject();
        }

        /// <summary>
        ///  Schedules notification objects - server generates 
        ///  notification objects for each reminder to be sent for the give bookings. 
        ///  If the bookings are already scheduled for notifications, 
        ///  this action just changes status from Rescheduled to Scheduled. 
        ///  Server executes all job in async way.
        /// </summary>
        /// <param name="AL">list of bookings</param>
        /// <returns>list of scheduled notifications</returns>
        public List<BookingNotificationObject> ScheduleNotifications(IEnumerable AL)
        {            
            List<int> bookingIds = new List<int>();

            // Each element must be a BookingObject, or the foreach cast throws. Only the booking
            // ids are passed on to the array overload.
            foreach (BookingObject CO in AL)
            {
                bookingIds.Add(CO.BookingId);
            }

            return ScheduleNotifications(bookingIds.ToArray());
        }

        /// <summary>
        /// Schedules notification objects - server generates 
        ///  notification objects for each reminder to be sent for the give bookings. 
        ///  If the bookings are already scheduled for notifications, 
        ///  this action just changes status from Rescheduled to Scheduled. 
        ///  Server executes all job in async way.
        /// </summary>
        /// <param name="bookingIds">array of bookings id</param>
        /// <returns>list of scheduled notifications</returns>
        public List<BookingNotificationObject> ScheduleNotifications(int[] bookingIds)
        {
            List<string> strBookingIds = new List<string>();
            foreach (int bookingId in bookingIds)
            {
                strBookingIds.Add("" + bookingId);
            }

            // The ids become one comma-separated string, so {12, 7} gives "12,7". An empty array
            // gives an empty string, which still produces an empty bookingIds element.
            String commaSeparatedString = String.Join(",", strBookingIds.ToArray());

            ScheduleNotificationsCommand command =
                new ScheduleNotificationsCommand(XML_COMMAND_SCHEDULE_NOTIFICATIONS);
            XmlDocument xmlRequest = command.BuildXML(commaSeparatedString);

            XmlDocument response = TMCRequest.DoRequest(xmlRequest);

            ArrayList al = new ArrayList();
            // A null response leaves the list empty, so the method returns no notifications rather
            // than failing.
            if (response != null)
            {
                al = ParseResultToObjects(response, GetNewDataObject());
            }
            List<BookingNotificationObject> retval = new List<BookingNotificationObject>();
            if (al != null)
            {
                foreach (BookingNotificationObject bno in al)
                {
                    retval.Add(bno);
                }
            }

            // This runs only when a booking manager was supplied and ids were given. The whole
            // booking criteria cache is dropped, then each booking is fetched once by its id.
            if (bookingDataManager != null)
            {
                /* Clear cache and reload BookingObjects in order to update notification status */
                if (bookingIds.Length > 0)
                {
                    bookingDataManager.ClearCriteriaCache();
                    foreach (int bookingId in bookingIds)
                    {
                        bookingDataManager.GetObjectByID("" + bookingId);
                    }
                }
            }

            return retval;
        }



        public override int GetTimeOutValue()
        {
            // Returns the configured basic data timeout scaled by 1000, so a setting of 30 yields
            // 30000.
            return (TMCServerConfig.BasicDataTimeout * 1000);
        }

        /// <summary>
        /// Builds the scheduling request, writing the command name passed in into the template's
        /// command element.
        /// </summary>
        public class ScheduleNotificationsCommand
           : AbstractCommand
        {

            private string _Command;


            public ScheduleNotificationsCommand(string Command)
            {
                _Command = Command;
            }

            public XmlDocument BuildXML(string BookingIds)
            {

                XmlElement XME_BookingIds = null;
                XmlNodeList XNL = null;

                // The template must contain a command element and a body element, since only the
                // first of each is filled.
                XmlDocument XMLDoc = TMCRequestManager.GetXMLRequestTemplate();


                // Add the command
                XNL = XMLDoc.GetElementsByTagName("command");
                XNL.Item(0).InnerText = _Command;

                XNL = XMLDoc.GetElementsByTagName("body");
                // A null id string leaves the body unchanged. Any other value, even an empty one,
                // is appended as a single bookingIds element.
                if (BookingIds != null)
                {
                    XME_BookingIds = XMLDoc.CreateElement("bookingIds");
                    XME_BookingIds.InnerText = BookingIds;
                }
                if (XME_BookingIds != null)
                {
                    XNL.Item(0).AppendChild(XME_BookingIds);
                }
                return XMLDoc;
            }
        }
    }
}
