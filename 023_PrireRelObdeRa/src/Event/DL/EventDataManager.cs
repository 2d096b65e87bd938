/*
 * Patient-event manager for events. Its factory overrides make the base manager build EventObject
 * records and EventCriteriaObject criteria.
 */
using System.ComponentModel;
using System.Data.SqlClient;
using Microsoft.Win32;
using PrireRel.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa;
using PrireRel.General;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Event.DL
{
	public class EventDataManager : PatientEventManager
	{
		override protected DataObject GetNewDataObject()
		{
			return new EventObject();
		}

		override protected DataObject GetNewCriteriaDataObject()
		{
			return new EventCriteriaObject();
		}
	}
}
