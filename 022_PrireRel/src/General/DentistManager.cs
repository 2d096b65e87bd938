/*
 * Serves dentists through the shared DataManager machinery by supplying its command names, object
 * types and timeout, adds name and initials lookups, and exposes dentists as calendar resources.
 * Clinic relations travel outside that machinery: FindDentistClinicRelations sends its own find
 * command and parses each clinic's element into a holder of dentist items, which the two public
 * finders key by clinic id. Creating or removing relations builds the same element shape from a
 * holder, sends it and then empties the manager's cache.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Xml;
using PrireRel.Calendar.Interfaces;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.General.Dentist;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General
{
    /// <summary>
    /// Data manager for dentists (the users of the system) and their relations to clinics.
    /// The relations are sent as one dentistClinicRelation element per clinic, holding the
    /// clinic id and the ';'-joined types and dentist ids in the same order, e.g.
    /// &lt;dentistClinicRelation&gt;&lt;clinicId&gt;10&lt;/clinicId&gt;&lt;type&gt;0;1&lt;/type&gt;&lt;dentistId&gt;206;207&lt;/dentistId&gt;&lt;/dentistClinicRelation&gt;.
    /// </summary>
    public class DentistManager : DataManager, ICalendarResourceProvider
    {
        /// <summary>
        /// Command names that the DataManager overrides below hand to the server for each standard
        /// operation.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveDentist";
        public const string XML_COMMAND_CREATE = "CreateDentist";
        public const string XML_COMMAND_REMOVE = "RemoveDentist";
        public const string XML_COMMAND_FIND = "FindDentists";

        /// <summary>
        /// Commands used only by the relation methods, which build their own requests.
        /// </summary>
        public const string XML_COMMAND_FIND_DENTIST_CLINIC_RELATIONS = "FindDentistClinicRelations";
        public const string XML_COMMAND_CREATE_DENTIST_CLINIC_RELATION = "CreateDentistClinicRelation";
        public const string XML_COMMAND_REMOVE_DENTIST_CLINIC_RELATION = "RemoveDentistClinicRelation";

        /// <summary>
        /// Child element names of one relation element; SEPARATOR joins the per-dentist values
        /// inside the type and dentistId elements.
        /// </summary>
        private const string XMLTAG_CLINIC_ID = "clinicId";
        private const string XMLTAG_TYPE = "type";
        private const string XMLTAG_DENTIST_ID = "dentistId";
        private const char SEPARATOR = ';';

        #region DataManager implementation

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        /// <summary>
        /// Results are built as DentistObject and search criteria as DentistCriteria.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new DentistObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new DentistCriteria();
        }

        /// <summary>
        /// The configured timeout is in seconds and is converted to milliseconds here.
        /// </summary>
        public override int GetTimeOutValue()
        {
            // For example, a configured 30 gives 30000.
            return TMCServerConfig.BasicDataTimeout * 1000;
        }

        #endregion

        #region Lookup

        /// <summary>
        /// The dentist's name, or "?" for an unknown id.
        /// </summary>
        public string GetNameById(string Id)
        {
            // An id with no match, or an object that is not a DentistObject, makes the cast give
            // null and falls through to "?".
            DentistObject dentist = GetObjectByID(Id) as DentistObject;
            return dentist != null ? dentist.Name : "?";
        }

        /// <summary>
        /// The dentist's initials, or "?" for an unknown id.
        /// </summary>
        public string GetInitialsById(string Id)
        {
            DentistObject dentist = GetObjectByID(Id) as DentistObject;
            return dentist != null ? dentist.Initials : "?";
        }

        #endregion

        #region ICalendarResourceProvider Members

        /// <summary>
        /// Every dentist is a calendar resource.
        /// </summary>
        public virtual DataList GetCalendarResources()
        {
            // Returns the list with no filter applied.
            return this.GetDataList();
        }

        /// <summary>
        /// The dentists attached to the clinic with the given id.
        /// </summary>
        public IEnumerable<ICalendarResource> GetCalendarResourcesByParentId(int id)
        {
            // A List of DentistObject is accepted as IEnumerable of ICalendarResource because that
            // interface is covariant and DentistObject implements ICalendarResource.
            return this.GetDataList(new DentistClinicFilter(id)).ToList<DentistObject>();
        }

        #endregion

        #region Dentist clinic relations

        /// <summary>
        /// The current relations, one holder per clinic, keyed by clinic id.
        /// </summary>
        public Dictionary<int, DentistClinicRelationHolder> FindDentistClinicRelationsAsDictionary()
        {
            Dictionary<int, DentistClinicRelationHolder> result = new Dictionary<int, DentistClinicRelationHolder>();
            foreach (DentistClinicRelationHolder holder in FindDentistClinicRelations())
            {
                // Assigning by index means that a clinic id appearing twice keeps only the later
                // holder.
                result[holder.ClinicId] = holder;
            }
            return result;
        }

        /// <summary>
        /// The same as FindDentistClinicRelationsAsDictionary, as a Hashtable.
        /// </summary>
        public Hashtable FindDentistClinicRelationsAsHashTable()
        {
            Hashtable result = new Hashtable();
            foreach (DentistClinicRelationHolder holder in FindDentistClinicRelations())
            {
                // Same keying with boxed int keys, so look-ups must use an int; a string such as
                // "10" finds nothing.
                result[holder.ClinicId] = holder;
            }
            return result;
        }

        private List<DentistClinicRelationHolder> FindDentistClinicRelations()
        {
            List<DentistClinicRelationHolder> holders = new List<DentistClinicRelationHolder>();
            // GetElementsByTagName finds relation elements at any depth in the reply.
            XmlDocument reply = PrireRel.Data.Statics.TMCRequest.DoRequest(new AbstractCommand().Build(XML_COMMAND_FIND_DENTIST_CLINIC_RELATIONS));
            foreach (XmlNode node in reply.GetElementsByTagName(DentistClinicRelationHolder.XMLTAG_DENTIST_CLINIC_RELATION))
            {
                DentistClinicRelationHolder holder = new DentistClinicRelationHolder();
                // A missing or non-numeric clinicId element throws and ends the whole parse.
                holder.ClinicId = Int32.Parse(node[XMLTAG_CLINIC_ID].InnerText);
                // Types pair with dentist ids by position; a missing type element leaves every
                // dentist's type null.
                string[] types = node[XMLTAG_TYPE] != null ? node[XMLTAG_TYPE].InnerText.Split(SEPARATOR) : new string[0];
                string dentistIds = node[XMLTAG_DENTIST_ID] != null ? node[XMLTAG_DENTIST_ID].InnerText : "";
                // An empty or missing dentistId element gives a holder with no items rather than
                // one with an empty id.
                if (dentistIds.Length > 0)
                {
                    string[] ids = dentistIds.Split(SEPARATOR);
                    for (int i = 0; i < ids.Length; i++)
                    {
                        int? type = null;
                        // Example: types "0;" and ids "206;207" give (206, 0) and (207, null); a
                        // blank or absent entry yields null, and types beyond the last id are
                        // ignored.
                        if (i < types.Length && types[i].Trim().Length > 0)
                        {
                            // Int32.Parse accepts surrounding spaces but throws on any other
                            // non-numeric text.
                            type = Int32.Parse(types[i]);
                        }
                        holder.DentistClinicRelationItems.Add(new DentistClinicRelationItem(Int32.Parse(ids[i]), type));
                    }
                }
                holders.Add(holder);
            }
            return holders;
        }

        public void CreateDentistClinicRelation(DentistClinicRelationHolder Holder)
        {
            SendDentistClinicRelation(XML_COMMAND_CREATE_DENTIST_CLINIC_RELATION, Holder);
        }

        public void RemoveDentistClinicRelation(DentistClinicRelationHolder Holder)
        {
            SendDentistClinicRelation(XML_COMMAND_REMOVE_DENTIST_CLINIC_RELATION, Holder);
        }

        /// <summary>
        /// Sends the holder under the given command, then clears the cache, since the dentists'
        /// nested relations have changed.
        /// </summary>
        private void SendDentistClinicRelation(string Command, DentistClinicRelationHolder Holder)
        {
            XmlDocument request = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();
            request.GetElementsByTagName("command").Item(0).InnerText = Command;
            // AppendChild returns the new relation element, so body names that element and the
            // fields below become its children, not the body's.
            XmlNode body = request.GetElementsByTagName("body").Item(0).AppendChild(request.CreateElement(DentistClinicRelationHolder.XMLTAG_DENTIST_CLINIC_RELATION));
            XmlElement clinicId = request.CreateElement(XMLTAG_CLINIC_ID);
            clinicId.InnerText = Holder.ClinicId.ToString();
            body.AppendChild(clinicId);
            XmlElement type = request.CreateElement(XMLTAG_TYPE);
            XmlElement dentistId = request.CreateElement(XMLTAG_DENTIST_ID);
            // A null Type prints as an empty string, so items (206, 0) and (207, null) give type
            // "0;" and dentistId "206;207", the form FindDentistClinicRelations reads back.
            type.InnerText = String.Join(SEPARATOR.ToString(), Holder.DentistClinicRelationItems.Select(item => item.Type.ToString()).ToArray());
            dentistId.InnerText = String.Join(SEPARATOR.ToString(), Holder.DentistClinicRelationItems.Select(item => item.DentistId.ToString()).ToArray());
            body.AppendChild(type);
            body.AppendChild(dentistId);

            // The cache is cleared only after the request returns; if DoRequest throws, the cache
            // is left as it was.
            PrireRel.Data.Statics.TMCRequest.DoRequest(request);
            ClearCache();
        }

        #endregion
    }
}
