/*
 * Archives or restores events by setting their Archived flag, stamping the state date and current
 * user, and saving through the event data manager. ArchiveEvent returns true only when the flag
 * actually changed. ProcessEventAndArchiveChild relies on that result, so a linked child record is
 * loaded and archived only for events that were not already archived.
 */
using System;
using System.Windows.Forms;

using log4net;
using System.Reflection;

using PrireRel.Data;
using PrireRel.Data.Filters;

using PrireRel.Framework;

using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Event.DL;
using PrireRel.ObdeRa.Child.DL;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.Event.BM
{
	public class EventHelper
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public static bool ArchiveEvent(EventObject objEvent, bool doArchive)
		{
			bool doArchiveValue;
			if(doArchive == true)
			{
				log.Debug("Denne event '" + objEvent.EventId + "' afvikles.");
				doArchiveValue = true;
			}
			else
			{
				log.Debug("Denne event '" + objEvent.EventId + "' genindsættes.");
				doArchiveValue = false;
			}

			try
			{
				// When the event is already in the requested state, nothing is written and false
				// is returned; for example, archiving an archived event is a no-op.
				if (objEvent.Archived == doArchiveValue)
				{
					return false;
				}
				else
				{
					objEvent.Archived = doArchiveValue;
					objEvent.CurrentStateDate = DateTime.Now;
					objEvent.CurrentStateUserName = Statics.TMCUser.Name;
					DataManagerFactory.eventDataManager.Update(objEvent);
					return true;
				}
			}
			catch (Exception ex)
			{
				log.Error("Event '" + objEvent.EventId + "' kunne ikke opdateres.", ex);
				throw;
			}
			return false;
		}

		public static void ProcessEventAndArchiveChild(EventObject objEvent)
		{
			if (ArchiveEvent(objEvent, true))
			{
				// The child is looked up by the event's EntityId, passed as a string key.
				ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(objEvent.EntityId.ToString());
				child.Archived = true;
				DataManagerFactory.childDataManager.Update(child);
			}
		}

		public static void ProcessEventsAndArchiveChildren(EventObject[] al)
		{
			foreach (EventObject eo in al)
			{
				ProcessEventAndArchiveChild(eo);
			}
		}
	}
}
