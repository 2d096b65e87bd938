namespace PrireRel.ObdeRa.Child.DL
{
	#region using
	using System;
	using System.Xml;
	using PrireRel.Data;
	using PrireRel.Data.XMLCommands;
	using PrireRel.Data.ServerInterface;
	using static PrireRel.Data.Statics;
	using System.Collections.Generic;
	using PrireRel.Data.Interfaces;

	#endregion

	/// <summary>
	/// Methods for updating and finding ChildObject-objects on the database<br>
	/// Data access layer which provides methods for updating and finding ChildObject-objects on the SQL server.<br>
	/// </br>
	/// </summary>
	public class ChildDataManager : DataManager
	{
		
		#region Constants
	
		// XML command attributes
		public const string XML_COMMAND_UPDATE = "SaveChild";
		/// <summary>
		/// These strings are sent as the command attribute of each XML request, so changing one
		/// changes which server command runs.
		/// </summary>
		public const string XML_COMMAND_CREATE = "CreateChild";
		public const string XML_COMMAND_REMOVE = "RemoveChild";
		public const string XML_COMMAND_FIND = "FindChildren";
		public const string XML_COMMAND_FIND_STAT_CHILDREN = "FindStatChildren";
		public const string XML_COMMAND_GET_CHILD_STATISTICS = "GetChildStatistics";

		#endregion

		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);


		#region Constructors

		/// <summary>
		/// Constructor<br>
		/// </summary>
		public ChildDataManager() : base() 
		{
		}

		#endregion

		#region Methods

		/// <summary>
		/// New DataObject<br>
		/// Creates and returns a new ChildObject-object.</br>
		/// </summary>
		/// <returns>PrireRel.Data.DataObject</returns>
		protected override DataObject GetNewDataObject() 
		{
			// The base class gets its data-object instances from here, and FindChildren casts
			// every result to ChildObject, so the two must stay the same type.
			return new ChildObject();
		}

			
		/// <summary>
		/// New criteria DataObject<br>
		/// Creates and returns a new ChildCriteriaObject-object.</br>
		/// </summary>
		/// <returns>PrireRel.Data.DataObject</returns>
		protected override DataObject GetNewCriteriaDataObject() 
		{
			// FindChildren casts this result to ChildCriteriaObject, so returning any other type
			// makes that cast throw.
			return new ChildCriteriaObject();
		}
		
		
		/// <summary>
		/// Update command<br>
		/// Creates and returns an UpdateCommand-object with the xml command-attribute XML_COMMAND_UPDATE.</br>
		/// </summary>
		/// <returns>PrireRel.Data.XMLCommands.UpdateCommand</returns>
		protected override UpdateCommand GetUpdateCommand() 
		{
			return new UpdateCommand(XML_COMMAND_UPDATE);
		}
		

		/// <summary>
		/// Remove command<br>
		/// Creates and returns an RemoveCommand-object with the xml command-attribute XML_COMMAND_REMOVE.</br>
		/// </summary>
		/// <returns>PrireRel.Data.XMLCommands.RemoveCommand</returns>
		protected override RemoveCommand GetRemoveCommand()
		{
			return new RemoveCommand(XML_COMMAND_REMOVE);
		}


		/// <summary>
		/// Find comand<br>
		/// Creates and returns an FindCommand-object with the xml command-attribute XML_COMMAND_FIND.</br>
		/// </summary>
		/// <returns>PrireRel.Data.XMLCommands.FindCommand</returns>
		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
		}


		/// <summary>
		/// Create command<br>
		/// Creates and returns an CreateCommand-object with the xml command-attribute XML_COMMAND_CREATE.</br>
		/// </summary>
		/// <returns>PrireRel.Data.XMLCommands.CreateCommand</returns>
		protected override CreateCommand GetCreateCommand()
		{
			return new CreateCommand(XML_COMMAND_CREATE);
		}

        /// <summary>
        /// Finds statistic child objects
        /// </summary>
        /// <param name="crit"></param>
        /// <returns></returns>
        public StatChildObject[] FindChildStatObjects(StatChildCriteriaObject crit)
        {
            // This uses its own find command rather than GetFindCommand, so the request names
            // FindStatChildren instead of FindChildren.
            XmlDocument xmlCommand = (new FindCommand(XML_COMMAND_FIND_STAT_CHILDREN)).BuildXML(crit);
            // The prototype object sets the type of the returned objects, and the loop below casts
            // each one to StatChildObject, so the two must match.
            RequestContext requestContext = new RequestContext(new StatChildObject(), true);
            DataObject[] returnedObjects = TMCRequest.DoRequest(xmlCommand, requestContext).DataObjects;

            List<StatChildObject> datalist = new List<StatChildObject>();
            // The typed foreach casts each element, so any returned object that is not a
            // StatChildObject throws InvalidCastException.
            foreach (StatChildObject o in returnedObjects)
            {
                datalist.Add(o);
            }
            return datalist.ToArray();
        }

        /// <summary>
        /// Return all child statics
        /// </summary>
        /// <param name="crit"></param>
        /// <param name="storedProcedure"></param>
        /// <returns></returns>
        public virtual ChildStatisticResultObject[] GetChildStatistics(StatChildCriteriaObject crit, string storedProcedure)
        {
            // A null criteria is replaced by an empty one so that the stored procedure name can
            // still be sent.
            if (crit == null)
            {
                crit = new StatChildCriteriaObject();
            }
            // The caller's criteria object is changed in place, so the value stays on it if the
            // object is reused. The key equals StatChildCriteriaObject.ITEM_STOREDPROCEDURE.
            crit.Items["storedProcedure"] = storedProcedure;

            // The request is built through AbstractCommand.Build with the command name, not
            // through a FindCommand.
            XmlDocument xmlCommand = (new AbstractCommand()).Build(crit, XML_COMMAND_GET_CHILD_STATISTICS);
            RequestContext requestContext = new RequestContext(new ChildStatisticResultObject(), true);
            IServerResponseParser response = TMCRequest.DoRequest(xmlCommand, requestContext);
            List<ChildStatisticResultObject> datalist = new List<ChildStatisticResultObject>();
            foreach (var item in response.DataObjects)
            {
                    datalist.Add((ChildStatisticResultObject)item);
            }
            return datalist.ToArray();
        }

		/// <summary>
		/// Finds all children matching the given data filter list and criterias<br>
		/// searches the db for ChildObjects matching the criterias set in the DataFilterList</br>
		/// </summary>
		/// <param name="dfl">a <see cref="PrireRel.Data.DataFilterList" />-object holding search criterias</param>
		/// <param name="classIds">ids of the classes the children belong to</param>
		/// <param name="institutionId">id of the children's institution</param>
		/// <param name="noGroup">only children without a group</param>
		/// <param name="hasActivitiesAfterDate">only children with activities after this date</param>
		/// <param name="hasActivitiesAfterDateWithType">type of those activities</param>
		/// <param name="hasActivitiesAfterDateWithStatus">status of those activities</param>
		/// <returns>A PrireRel.ObdeRa.ChildObject[] holding all ChildObject-objects matching the DataFilterList-object's search criterias.</returns>
		public ChildObject[] FindChildren(
			DataFilterList dfl, int[] classIds, 
			int? institutionId, bool noGroup, 
			DateTime? hasActivitiesAfterDate, 
			int? hasActivitiesAfterDateWithType, int? hasActivitiesAfterDateWithStatus)
		{
			// compile the datafilter list into a criteria object
			ChildCriteriaObject crit = (ChildCriteriaObject) this.GetNewCriteriaDataObject();
			
			// add the parameters to the filter
			if (classIds != null && classIds.Length > 0) 
			{
				// An empty array adds no filter, the same as null. The ids are copied into a List
				// before being stored.
				crit.SetItem("classIds", new List<int>(classIds));
			}
			if (institutionId != null) 
			{
				crit.SetItem("institutionId", institutionId.Value);
			}
			if (noGroup) 
			{
				// Only true adds the item. False leaves the item out and does not send 0.
				crit.SetItem("noGroup", 1);
			}
			if(hasActivitiesAfterDate != null) 
			{
                // The time is moved to 23:59:59.999 of the same day, so an input of 08:30 on any
                // day becomes the last millisecond of that day. The server receives this under the
                // booking key names.
                DateTime endOfDay = hasActivitiesAfterDate.Value;
                // Change time to end of day so it also searches on the current date
                endOfDay = new DateTime(endOfDay.Year, endOfDay.Month, endOfDay.Day, 23, 59, 59, 999);
                crit.SetItem("hasBookingsAfterDate", endOfDay);
               
                // Type and status are only sent together with a date. Without a date they are
                // ignored.
                if (hasActivitiesAfterDateWithType != null)
                {
                    crit.SetItem("hasBookingsAfterDateWithType", hasActivitiesAfterDateWithType.Value);
                }
                if (hasActivitiesAfterDateWithStatus != null)
                {
                    crit.SetItem("hasBookingsAfterDateWithStatus", hasActivitiesAfterDateWithStatus.Value);
                }
			}
			
			// find the children
            DataObject[] foundChildren = this.FindWithServerFiltering(dfl, crit);
							
			List<ChildObject> foundChildrenList = new List<ChildObject>();
			// Each found object is cast to ChildObject, which relies on GetNewDataObject returning
			// that type.
			foreach(ChildObject o in foundChildren) 
			{
				foundChildrenList.Add(o);
			}
			
			return foundChildrenList.ToArray();
		}
		
		
		
		#endregion

	}
}
