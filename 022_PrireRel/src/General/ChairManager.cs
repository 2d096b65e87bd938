using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Calendar.Interfaces;
using PrireRel.Data.XMLCommands;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General
{
    /// <summary>
    /// This class is the datamanager class for chairs. It contains the code for
    /// the load store, and delete actions of chairs in the clinics
    /// </summary>
    public class ChairManager : DataManager, ICalendarResourceProvider
    {
        /// <summary>
        /// XML command for updating a chair in the clinics
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveChair";
        /// <summary>
        /// XML command for creating a chair in the clinics
        /// </summary>
        public const string XML_COMMAND_CREATE = "CreateChair";
        /// <summary>
        /// XML command for removing a chair from the clinics
        /// </summary>
        public const string XML_COMMAND_REMOVE = "RemoveChair";
        /// <summary>
        /// XML command for finding a chair in the clinics
        /// </summary>
        public const string XML_COMMAND_FIND = "FindChairs";

        /// <summary>
        /// Used to create a CreateCommand Object
        /// </summary>
        /// <returns>A CreateCommand Object</returns>
        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }

        /// <summary>
        /// Used to create a FindCommand Object
        /// </summary>
        /// <returns>A FindCommand Object</returns>
        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }

        /// <summary>
        /// Used to create a RemoveCommand Object
        /// </summary>
        /// <returns>A RemoveCommand Object</returns>
        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        /// <summary>
        /// Used to create a UpdateCommand Object
        /// </summary>
        /// <returns>A UpdateCommand Object</returns>
        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        /// <summary>
        /// Creates a new dataobject for the runtime type
        /// </summary>
        /// <returns></returns>
        protected override DataObject GetNewDataObject()
        {
            return new ChairObject();
        }

        /// <summary>
        /// Creates a new DataObject for the specific criteria for this datamanager runtime type
        /// </summary>
        /// <returns></returns>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new ChairCriteria();
        }

        /// <summary>
        /// Returns the time in milliseconds for the timeout value 
        /// for this datamanager class
        /// </summary>
        /// <returns></returns>
        public override int GetTimeOutValue()
        {
            // BasicDataTimeout is in seconds and is converted to milliseconds here, so 30 gives
            // 30000.
            return TMCServerConfig.BasicDataTimeout * 1000;
        }

        /// <summary>
        /// Clinic id is passed as text to the filter, unlike GetCalendarResourcesByParentId, which
        /// passes an int.
        /// </summary>
        public ArrayList GetChairsOnClinicId(string ClinicId)
        {
            DataList Chairs;
            Chairs = GetDataList(new SingleFieldFilter("clinicId", ClinicId));
            ArrayList AllChairsFound = new ArrayList();
            // Every item is cast to ChairObject; any other type in the list throws.
            foreach (ChairObject Chair in Chairs)
            {
                AllChairsFound.Add(Chair);
            }
            return AllChairsFound;
        }

        public string GetNameById(string Id)
        {
            ChairObject theChair = (ChairObject)GetObjectByID(Id);
            if (theChair != null)
            {
                return theChair.Name;
            }
            else
            {
                // "?" stands in for an unknown id so labels still show something.
                return "?";
            }
        }

        /// <summary>
        /// Returns a resource object to be used in the Calendar
        /// </summary>
        /// <returns></returns>
        public virtual DataList GetCalendarResources()
        {
            // Returns every chair, with no clinic filter.
            return this.GetDataList();
        }

        #region ICalendarResourceProvider Members


        public IEnumerable<ICalendarResource> GetCalendarResourcesByParentId(int id)
        {
            // Chairs are the calendar's child resources of a clinic, found by clinicId.
            return this.GetDataList(new SingleFieldFilter("clinicId" , id)).ToList<ChairObject>();
        }

        #endregion
    } // class ChairManager
} // namespace General
