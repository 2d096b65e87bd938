/*
 * Manages bookings against a server through XML commands. The overridden factories give the
 * inherited DataManager its booking object, criteria object and create, find, update and remove
 * commands, and Create stamps the default clinic on new bookings first. The other public methods
 * build a TimeSlotObject or TimeSlotCriteria, wrap it in a FindCommand, send it through
 * TMCRequest.DoRequest and turn the reply into TimeSlotObject arrays, lists or per-chair
 * dictionaries. The GetEntriesBy methods instead build DataFilterLists and pass them to the
 * inherited GetDataList.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.IO;
using Microsoft.VisualBasic;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;
using PrireRel.Data.XMLCommands;
using log4net;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General
{
  public class BookingManager : DataManager, Calendar.Interfaces.ICalendarMatrixProvider,
                                Calendar.Interfaces.ICalendarEntryProvider
  {
    /// <summary>
    /// Command names written into the request XML. Each one selects the server-side operation that
    /// a method below asks for.
    /// </summary>
    public const string XML_COMMAND_UPDATE = "SaveBooking";
    public const string XML_COMMAND_CREATE = "CreateBooking";
    public const string XML_COMMAND_REMOVE = "RemoveBooking";
    public const string XML_COMMAND_FIND = "FindBookings";
    public const string XML_COMMAND_FIND_AVAILABLE_TIME = "FindAvailableTime";
    public const string XML_COMMAND_RESERVE_TIME = "ReserveTime";
    public const string XML_COMMAND_GET_DENTIST_CHAIR_MATRIX = "GetDentistChairMatrix";
    public const string XML_COMMAND_GET_AVAILABILITY_PATTERN = "GetAvailabilityPattern";

    /// <summary>
    /// Called by the inherited DataManager wherever it needs an empty instance, so it always gets a
    /// BookingObject.
    /// </summary>
    protected override DataObject GetNewDataObject()
    {
      return new BookingObject();
    }

    /// <summary>
    /// Supplies BookingCriteria as the criteria type, so filters' SetCriteriaValues write into the
    /// interval and clinic keys it defines.
    /// </summary>
    protected override DataObject GetNewCriteriaDataObject()
    {
      return new BookingCriteria();
    }

    /// <summary>
    /// A zero Length shows a blocking message box saying the search duration must exceed 0 minutes
    /// and returns null. If there is no reply, or the reply parses to null, the method returns an
    /// empty array instead, so callers must handle both null and empty results.
    /// </summary>
    public TimeSlotObject[] FindAvailableTime(TimeSlotCriteria TSC)
    {
      if (TSC.Length == 0)
      {
        Interaction.MsgBox("Varighed på søgningen skal være større end 0 minutter!", MsgBoxStyle.OkOnly);
        return null;
      }

      FindCommand command = new FindCommand(XML_COMMAND_FIND_AVAILABLE_TIME);
      System.Xml.XmlDocument XML = command.BuildXML(TSC);
      System.Xml.XmlDocument result = PrireRel.Data.Statics.TMCRequest.DoRequest(XML);

      if (result != null)
      {
        List<TimeSlotObject> dataObjects = ParseResultToObjects<TimeSlotObject>(result);

        if (dataObjects != null)
        {
          return dataObjects.ToArray();
        }
      }

      return new List<TimeSlotObject>().ToArray();
    }

    /// <summary>
    /// Uses the same zero-length guard as FindAvailableTime. Otherwise it sends the reserve
    /// request, does not read the reply and returns nothing to the caller.
    /// </summary>
    public void ReserveTime(TimeSlotCriteria TSC)
    {
      if (TSC.Length == 0)
      {
        Interaction.MsgBox("Varighed på søgningen skal være større end 0 minutter!", MsgBoxStyle.OkOnly);
      }
      else
      {
        FindCommand command = new FindCommand(XML_COMMAND_RESERVE_TIME);
        System.Xml.XmlDocument XML = command.BuildXML(TSC);
        System.Xml.XmlDocument result = PrireRel.Data.Statics.TMCRequest.DoRequest(XML);
      }
    }

    /// <summary>
    /// Henter availability matricer for en givet tandlæge.
    /// </summary>
    public TimeSlotObject[] GetChairMatrixForDentistId(int DentistId, DateTime StartDate, DateTime EndDate)
    {
      // Both matrix queries start at midnight of StartDate and add one day to the span. For
      // example, 1 Mar 08:00 to 3 Mar 08:00 gives 2880 + 1440 = 4320 minutes from 1 Mar 00:00,
      // which reaches 4 Mar 00:00 and so covers all of 3 Mar.
      TimeSlotObject criteria = new TimeSlotObject();

      criteria.DentistId = DentistId;
      criteria.StartTime = StartDate.Date;

      TimeSpan tsLength = EndDate.Subtract(StartDate);
      // Convert.ToInt32 rounds the double minute count to the nearest integer and throws
      // OverflowException if the span exceeds int range.
      criteria.Length = Convert.ToInt32(tsLength.TotalMinutes + (24 * 60));

      FindCommand command = new FindCommand(BookingManager.XML_COMMAND_GET_DENTIST_CHAIR_MATRIX);
      System.Xml.XmlDocument XML = command.BuildXML(criteria);

      // The reply is parsed through a RequestContext holding a TimeSlotObject instance, and the
      // parsed objects are read back from response.DataObjects.
      PrireRel.Data.ServerInterface.RequestContext myContext = new PrireRel.Data.ServerInterface.RequestContext(new TimeSlotObject(), true);
      IServerResponseParser response = PrireRel.Data.Statics.TMCRequest.DoRequest(XML, myContext);

      PrireRel.Data.DataObject[] DataObjects = response.DataObjects;
      List<TimeSlotObject> tsos = new List<TimeSlotObject>();

      // The foreach casts each element to TimeSlotObject, so any other DataObject type in the
      // reply throws InvalidCastException.
      foreach (TimeSlotObject dataObject in DataObjects)
      {
        tsos.Add(dataObject);
      }

      return tsos.ToArray();
    }

    /// <summary>
    /// Same request as GetChairMatrixForDentistId, but the criteria are keyed on ChairId instead of
    /// DentistId.
    /// </summary>
    public TimeSlotObject[] GetDentistMatrixForChairId(int ChairId, DateTime StartDate, DateTime EndDate)
    {
      TimeSlotObject criteria = new TimeSlotObject();

      criteria.ChairId = ChairId;
      criteria.StartTime = StartDate.Date;

      TimeSpan tsLength = EndDate.Subtract(StartDate);
      criteria.Length = Convert.ToInt32(tsLength.TotalMinutes + (24 * 60));

      FindCommand command = new FindCommand(BookingManager.XML_COMMAND_GET_DENTIST_CHAIR_MATRIX);
      System.Xml.XmlDocument XML = command.BuildXML(criteria);

      PrireRel.Data.ServerInterface.RequestContext myContext = new PrireRel.Data.ServerInterface.RequestContext(new TimeSlotObject(), true);
      IServerResponseParser response = PrireRel.Data.Statics.TMCRequest.DoRequest(XML, myContext);

      PrireRel.Data.DataObject[] DataObjects = response.DataObjects;
      List<TimeSlotObject> tsos = new List<TimeSlotObject>();

      foreach (TimeSlotObject dataObject in DataObjects)
      {
        tsos.Add(dataObject);
      }

      return tsos.ToArray();
    }

    /// <summary>
    /// Sends one request for several chairs at once using a TimeSlotCriteria with a ChairIds list
    /// and the same midnight-plus-one-day length rule.
    /// </summary>
    public Dictionary<int, List<TimeSlotObject>> GetDentistMatrixForChairIds(int[] ChairIds, DateTime StartDate, DateTime EndDate)
    {
      TimeSlotCriteria criteria = new TimeSlotCriteria();

      criteria.ChairIds = new List<int>();
      criteria.ChairIds.AddRange(ChairIds);
      criteria.StartTime = StartDate.Date;

      TimeSpan tsLength = EndDate.Subtract(StartDate);
      criteria.Length = Convert.ToInt32(tsLength.TotalMinutes + (24 * 60));

      FindCommand command = new FindCommand(BookingManager.XML_COMMAND_GET_DENTIST_CHAIR_MATRIX);
      System.Xml.XmlDocument XML = command.BuildXML(criteria);

      PrireRel.Data.ServerInterface.RequestContext myContext = new PrireRel.Data.ServerInterface.RequestContext(new TimeSlotObject(), true);
      IServerResponseParser response = PrireRel.Data.Statics.TMCRequest.DoRequest(XML, myContext);

      PrireRel.Data.DataObject[] DataObjects = response.DataObjects;
      Dictionary<int, List<TimeSlotObject>> timeslots = new Dictionary<int, List<TimeSlotObject>>();

      // Groups the reply by each slot's ChairId while keeping reply order within each list. A
      // requested chair with no slots in the reply gets no key at all, so callers should use
      // ContainsKey or TryGetValue.
      foreach (TimeSlotObject dataObject in response.DataObjects)
      {
        if (!timeslots.ContainsKey(dataObject.ChairId))
        {
          timeslots.Add(dataObject.ChairId, new List<TimeSlotObject>());
        }

        timeslots[dataObject.ChairId].Add(dataObject);
      }

      return timeslots;
    }

    /// <summary>
    /// Builds the same chair criteria but parses the raw XML reply with the non-generic
    /// ParseResultToObjects and a TimeSlotObject instance, returning an untyped ArrayList. It
    /// returns an empty ArrayList when the reply or the parse result is null.
    /// </summary>
    public ArrayList OLDGetDentistMatrixForChairId(int ChairId, DateTime StartDate, DateTime EndDate)
    {
      ArrayList mtxs = new ArrayList();

      TimeSlotObject criteria = new TimeSlotObject();

      criteria.ChairId = ChairId;
      criteria.StartTime = StartDate.Date;

      TimeSpan tsLength = EndDate.Subtract(StartDate);
      criteria.Length = Convert.ToInt32(tsLength.TotalMinutes + (24 * 60));

      FindCommand command = new FindCommand(BookingManager.XML_COMMAND_GET_DENTIST_CHAIR_MATRIX);
      System.Xml.XmlDocument XML = command.BuildXML(criteria);
      System.Xml.XmlDocument result = PrireRel.Data.Statics.TMCRequest.DoRequest(XML);

      if (result != null)
      {
        mtxs = ParseResultToObjects(result, new TimeSlotObject());

        if (mtxs != null)
        {
          return mtxs;
        }
      }

      return new ArrayList();
    }

    /// <summary>
    /// Unlike FindAvailableTime it has no zero-length guard; TSC is sent as given. A missing or
    /// unparsable reply yields an empty array.
    /// </summary>
    public TimeSlotObject[] GetAvailabilityPattern(TimeSlotCriteria TSC)
    {
      FindCommand command = new FindCommand(XML_COMMAND_GET_AVAILABILITY_PATTERN);
      System.Xml.XmlDocument XML = command.BuildXML(TSC);
      System.Xml.XmlDocument result = PrireRel.Data.Statics.TMCRequest.DoRequest(XML);

      if (result != null)
      {
        List<TimeSlotObject> dataObjects = ParseResultToObjects<TimeSlotObject>(result);

        if (dataObjects != null)
        {
          return dataObjects.ToArray();
        }
      }

      return new List<TimeSlotObject>().ToArray();
    }

    /// <summary>
    /// These four factories let the inherited create, find, remove and update paths send the
    /// booking-specific command names defined above.
    /// </summary>
    protected override CreateCommand GetCreateCommand()
    {
      return new CreateCommand(BookingManager.XML_COMMAND_CREATE);
    }

    protected override FindCommand GetFindCommand()
    {
      return new FindCommand(BookingManager.XML_COMMAND_FIND);
    }

    protected override RemoveCommand GetRemoveCommand()
    {
      return new RemoveCommand(BookingManager.XML_COMMAND_REMOVE);
    }

    protected override UpdateCommand GetUpdateCommand()
    {
      return new UpdateCommand(BookingManager.XML_COMMAND_UPDATE);
    }

    /// <summary>
    /// Searches each chair in PrimaryResourceIds separately and merges the results.
    /// SecondaryResourceId is used as the dentist, and the mask values are passed through
    /// unchanged.
    /// </summary>
    public TimeSlotObject[] FindTimeSlots(int Count, DateTime StartTime, int Duration, int HourMask,
                                          int DayMask, int WeekMask, List<int> PrimaryResourceIds,
                                          int SecondaryResourceId)
    {
      TimeSlotCriteria criteria = new TimeSlotCriteria();
      criteria.StartTime = StartTime;
      criteria.Length = Duration;
      criteria.Count = Count;
      criteria.DentistId = SecondaryResourceId;
      criteria.WeekMask = WeekMask;
      criteria.DayMask = DayMask;
      criteria.HourMask = HourMask;

      List<TimeSlotObject> result = new List<TimeSlotObject>();

      // The single criteria object is reused, and only ChairId changes per pass. If Duration is 0,
      // every pass shows the message box and returns null, so the result ends up empty.
      foreach (int chairId in PrimaryResourceIds)
      {
        criteria.ChairId = chairId;
        TimeSlotObject[] ret = FindAvailableTime(criteria);

        if (ret != null)
        {
          result.AddRange(ret);
        }
      }

      if (result.Count > 0)
      {
        // Sorting relies on TimeSlotObject's own comparison; List.Sort throws
        // InvalidOperationException if that type has no default comparer.
        result.Sort();
      }

      // The merged list is cut down to Count. For example, with Count 3 and two chairs returning 2
      // slots each, 4 sorted slots become 3 through RemoveRange(3, 1). A negative Count makes
      // RemoveRange throw ArgumentOutOfRangeException.
      if (result.Count > criteria.Count)
      {
        result.RemoveRange(criteria.Count, result.Count - criteria.Count);
      }

      return result.ToArray();
    }

    /// <summary>
    /// Wraps the single chair in a one-element list so that both overloads share the same merge,
    /// sort and trim logic.
    /// </summary>
    public TimeSlotObject[] FindTimeSlots(int Count, DateTime StartTime, int Duration, int HourMask,
                                          int DayMask, int WeekMask, int PrimaryResourceId,
                                          int SecondaryResourceId)
    {
      List<int> primaryResourceIds = new List<int>();
      primaryResourceIds.Add(PrimaryResourceId);

      return FindTimeSlots(Count, StartTime, Duration, HourMask, DayMask, WeekMask, primaryResourceIds, SecondaryResourceId);
    }

    /// <summary>
    /// Both filters go into one list handed to the inherited GetDataList, which narrows bookings by
    /// startTime range and by the one-chair BookingChairFilter.
    /// </summary>
    public DataList GetEntriesByChair(int ChairId, DateTime StartDate, DateTime EndDate)
    {
      DataFilterList filterList = new DataFilterList();
      filterList.Add(new SingleFieldDateRangeFilter("startTime", StartDate, EndDate));

      List<int> ChairIds = new List<int>();
      ChairIds.Add(ChairId);

      filterList.Add(new BookingChairFilter(ChairIds));

      return GetDataList(filterList);
    }

    /// <summary>
    /// Adds a BookingOtherDentistsFilter built from DentistId to the same date and clinic filters
    /// that GetEntriesByClinic uses. The clinic id is passed to BookingClinicFilter as a string
    /// along with the resource provider.
    /// </summary>
    public DataList GetEntriesByClinicSingleUser(int ClinicId, int DentistId, DateTime StartDate, DateTime EndDate, Calendar.Interfaces.ICalendarResourceProvider CM)
    {
      DataFilterList filterList = new DataFilterList();
      filterList.Add(new SingleFieldDateRangeFilter("startTime", StartDate, EndDate));
      filterList.Add(new BookingClinicFilter(ClinicId.ToString(), CM));
      filterList.Add(new BookingOtherDentistsFilter(DentistId));

      return GetDataList(filterList);
    }

    public DataList GetEntriesByClinic(int ClinicId, DateTime StartDate, DateTime EndDate, Calendar.Interfaces.ICalendarResourceProvider CM)
    {
      DataFilterList filterList = new DataFilterList();
      filterList.Add(new SingleFieldDateRangeFilter("startTime", StartDate, EndDate));
      filterList.Add(new BookingClinicFilter(ClinicId.ToString(), CM));

      return GetDataList(filterList);
    }

    /// <summary>
    /// Virtual so that a subclass can replace the dentist query; the base version combines the
    /// startTime range with BookingOtherDentistsFilter.
    /// </summary>
    public virtual DataList GetEntriesByDentist(int DentistId, DateTime StartDate, DateTime EndDate)
    {
      DataFilterList filterList = new DataFilterList();
      filterList.Add(new SingleFieldDateRangeFilter("startTime", StartDate, EndDate));
      filterList.Add(new BookingOtherDentistsFilter(DentistId));

      return GetDataList(filterList);
    }

    /// <summary>
    /// Before the inherited create runs, each booking's ClientClinicId is overwritten with the
    /// configured default clinic, replacing any value already set. The foreach cast throws
    /// InvalidCastException if an element is not a BookingObject.
    /// </summary>
    public override DataObject[] Create(DataObject[] AL)
    {
      foreach (BookingObject d in AL)
        d.ClientClinicId = TMCGeneralConfig.DefaultClinicId;

      return base.Create(AL);
    }
  }
}
