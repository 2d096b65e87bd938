using PrireRel.Calendar.Interfaces;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using System;

namespace PrireRel.Calendar
{
    /// <summary>
    /// DataManager responsible for Availability entities.
    /// </summary>
    public class AvailabilityManager : DataManager, ICalendarEntryProvider
    {
		/// <summary>
		/// XML Update request keyword.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveAvailability";

		/// <summary>
		/// XML Create request keyword.
		/// </summary>
		public const string XML_COMMAND_CREATE = "CreateAvailability";

		/// <summary>
		/// XML Remove request keyword.
		/// </summary>
		public const string XML_COMMAND_REMOVE = "RemoveAvailability";

		/// <summary>
		/// XML find request keyword.
		/// </summary>
		public const string XML_COMMAND_FIND = "FindAvailabilities";

		#region Implemented DataManager Methods

		/// <summary>
		/// Returns the object used to construct XML create commands.
		/// </summary>
		/// <returns>CreateCommand object.</returns>
		protected override CreateCommand GetCreateCommand()
		{
			return new CreateCommand(AvailabilityManager.XML_COMMAND_CREATE);
		}

		/// <summary>
		/// Returns the object used to construct XML find commands.
		/// </summary>
		/// <returns>FindCommand object.</returns>
		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(AvailabilityManager.XML_COMMAND_FIND);
		}

		/// <summary>
		/// Returns the object used to construct XML remove commands.
		/// </summary>
		/// <returns>RemoveCommand object.</returns>
		protected override RemoveCommand GetRemoveCommand()
		{
			return new RemoveCommand(AvailabilityManager.XML_COMMAND_REMOVE);
		}

		/// <summary>
		/// Returns the object used to construct XML update commands.
		/// </summary>
		/// <returns>UpdateCommand object.</returns>
		protected override UpdateCommand GetUpdateCommand()
		{
			return new UpdateCommand(AvailabilityManager.XML_COMMAND_UPDATE);
		}

		/// <summary>
		/// Returns an instance of the object managed by the manager class.
		/// </summary>
		/// <returns>DataObject</returns>
		protected override DataObject GetNewDataObject()
		{
			return new AvailabilityObject();
		}

		/// <summary>
		/// Return a new criteria object based on the manager.
		/// </summary>
		/// <returns>DataObject (Criteria).</returns>
		protected override DataObject GetNewCriteriaDataObject()
		{
			// Criteria type returned for finds; the validAtDate filter requires an
			// AvailabilityCriteria.
			return new AvailabilityCriteria();
		}

		/// <summary>
		/// Returns the number of milliseconds the sender waits when trying to communicate with the server.
		/// </summary>
		/// <returns>int</returns>
		public override int GetTimeOutValue()
		{
			// Basic data timeout in seconds, converted to milliseconds.
			return TMCServerConfig.BasicDataTimeout * 1000;
		}
		#endregion
        #region ICalendarEntryManager members

        public DataList GetEntriesByClinic(int ClinicId, DateTime StartDate, DateTime EndDate, Interfaces.ICalendarResourceProvider CM)
        {
            // Clinic id and date range are not applied; every availability is requested.
            DataFilterList DFL = new DataFilterList();

            return GetDataList(DFL);
        }

        public DataList GetEntriesByClinicSingleUser(int ClinicId, int DentistId, DateTime StartDate, DateTime EndDate, Interfaces.ICalendarResourceProvider CM)
        {
            DataFilterList DFL = new DataFilterList();
            // Filters by dentist only; the clinic and date arguments are not used.
            DFL.Add(new SingleFieldFilter("dentistId", DentistId));

            return GetDataList(DFL);
        }

        public DataList GetEntriesByDentist(int DentistId, DateTime StartDate, DateTime EndDate)
        {
            DataFilterList DFL = new DataFilterList();
            DFL.Add(new SingleFieldFilter("dentistId", DentistId));

            return GetDataList(DFL);
        }

        public DataList GetEntriesByChair(int ChairId, DateTime StartDate, DateTime EndDate)
        {
            DataFilterList DFL = new DataFilterList();
            // Date range is not sent; results span all dates for the chair.
            DFL.Add(new SingleFieldFilter("chairId", ChairId));

            return GetDataList(DFL);
        }

        #endregion
    }
}
