/*
 * Loads journal reference data from the server into lookup tables and sends journal entry requests
 * built as XML. On construction it pulls symbol lists, locations, tissue codes and visual settings
 * into public tables that the other methods read. GetTissueCodes must run after GetSymbols, since
 * it reads Symbols and fills the table GetSymbols creates. Entry creation, status changes, note
 * adds and searches each build a command document, send it through TMCRequest and parse the reply
 * into data objects. Writes then clear the base class's cache for the affected entry, and
 * base-class data arrays are copied into typed arrays before being returned.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Collections;
using System.Xml;
using PrireRel.Data;
using DataObject = PrireRel.Data.DataObject;
using PrireRel.General;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using log4net;
using System.Collections.Specialized;
using static PrireRel.Configuration.Statics;
using PrireRel.Journal.XMLCommands;
using PrireRel.Data.Interfaces;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.Filters;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;


namespace PrireRel.Journal
{
    /// <summary>
    /// JournalEntryManager
    /// </summary>  
    public class JournalEntryManager : DataManagerSimple, IJournalSearchDataProvider, IJournalSchemaDataProvider
    {
        private readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Command names passed to the XML builders; each names the server operation a request asks
        /// for.
        /// </summary>
        private const string XML_COMMAND_ADD_JOURNAL_NOTE = "AddJournalNoteToDiag";
        private const string XML_COMMAND_ADD_NOTE_TO_JOURNAL = "AddNoteToJournal";
        private const string XML_COMMAND_INVALIDATE_GEPJ_ID = "JournalInvalidateGepjID";
        private const string XML_COMMAND_GET_PATIENTS_CHANGED = "JournalGetPatientsChangedList";
        private const string XML_COMMAND_GET_ALL_PATIENTS_CHANGED = "JournalGetAllPatientsChangedList";
        private const string XML_COMMAND_CREATE_SCOR_REGISTRATION = "CreateSCORRegistration";
        private const string XML_COMMAND_FIND_PATIENTS_BY_JOURNAL_CONTENTS = "FindPatientsByJournalContents";
        private const string XML_COMMAND_FIND_PATIENTS_BY_JOURNAL_RESULT_VALUES = "FindPatientsByJournalResultValues";
        
        #region Commands used in JournalEntryManager
        
        /// <summary>
        /// The create, find, remove and update names reach the base class through the Get*Command
        /// overrides below; the rest are used directly by methods of this class.
        /// </summary>
        private const string XML_COMMAND_UPDATE = "SaveJournalEntry";
        private const string XML_COMMAND_CREATE = "AddJournalEntry";
        private const string XML_COMMAND_REMOVE = "RemoveJournalEntry";
        private const string XML_COMMAND_FIND = "FindJournalEntries";
        private const string XML_COMMAND_GET_LOCATION_LIST = "JournalGetLokationList";
        private const string XML_COMMAND_GET_TOOTH_STATUS = "JournalGetTandStatus";
        private const string XML_COMMAND_GET_SYMBOL_LIST = "JournalGetSymbolList";
        private const string XML_COMMAND_GET_VISUAL_METADATA_CONFIG = "JournalGetVisualMetaDataConfig";
        private const string XML_COMMAND_SET_DIAGNOSE_STATUS = "SetDiagStatus";
        private const string XML_COMMAND_SET_DIAGNOSE_AND_INTERVENTION_STATUS = "SetDiagnoseAndInterventionStatus";
        private const string XML_COMMAND_FIND_SCOR_REGISTRATIONS = "FindSCORRegistrations";
        private const string XML_COMMAND_GET_STATUS_HISTORY = "GetStatusHistory";

        #endregion
        
        /// <summary>
        /// Locations
        /// </summary>
        public Hashtable Locations;
        /// <summary>
        /// Symbols
        /// </summary>
        public Dictionary<string, JournalSymbolObject> Symbols;
        /// <summary>
        /// ParserDiagnoses
        /// </summary>
        public Hashtable ParserDiagnoses;
        /// <summary>
        /// ParserInterventions
        /// </summary>
        public Hashtable ParserInterventions;
        /// <summary>
        /// ParserMedicaments
        /// </summary>
        public Hashtable ParserMedicaments;
        /// <summary>
        /// ParserLocations
        /// </summary>
        public Hashtable ParserLocations;
        /// <summary>
        /// ParserMaterialUnits
        /// </summary>
        public Hashtable ParserMaterialUnits;
        /// <summary>
        /// ParserSoftParts
        /// </summary>
        public Hashtable ParserSoftParts;
        
        /// <summary>
        /// Locations with no laterality code, keyed by focus code; filled in GetLocations and read
        /// by LastWholeTooth.
        /// </summary>
        private Hashtable wholeteeth = new Hashtable();
        /// <summary>
        /// Symbol lists per class type id, keyed in lower case so lookups ignore case; entries are
        /// never removed, so each type is fetched from the server once per instance.
        /// </summary>
        private Dictionary<string, JournalSymbolObject[]> symbolList = new Dictionary<string, JournalSymbolObject[]>();
        
        /// <summary>
        /// VisualMetaData
        /// </summary>
        public Hashtable VisualMetaData;
        /// <summary>
        /// Used only to resolve dentist names and initials by id.
        /// </summary>
        private DentistManager dm;
        /// <summary>
        /// Built on first use by the Dictionary property and then reused.
        /// </summary>
        private DataSet _Dictionary;

        /// <summary>
        /// Runs every static-data load synchronously before subscribing to the base event. With an
        /// empty symbol cache that is twelve server requests: ten symbol lists, one location list
        /// and one visual configuration.
        /// </summary>
        public JournalEntryManager(DentistManager DentistManager)
        {            
            dm = DentistManager;
            GetAllStaticData();
            // Base-class out-of-sync notifications are relayed to DataOutOfSyncEventInterface
            // through DOSEvent.
            DataOutOfSyncEvent += new DataOutOfSyncEventEventHandler(DOSEvent);
        }

        /// <summary>
        /// Reloading replaces Symbols, Locations and VisualMetaData and rebuilds the parser tables.
        /// symbolList is not cleared, so a reload reuses symbol lists already fetched instead of
        /// asking the server again.
        /// </summary>
        public void GetAllStaticData()
        {
            log.Debug("start getting all static data for journal manager");
            GetSymbols();
            GetLocations();
            GetTissueCodes();
            GetVisualMetaData();
            log.Debug("done getting all static data for journal manager");
        }


        /// <summary>
        /// Overload that looks up by the location's anatomy id.
        /// </summary>
        public JournalLocationObject LastWholeTooth(JournalLocationObject JLO)
        {
            return(LastWholeTooth(JLO.AnatomyId));
        }
        /// <summary>
        /// Finds the location stored under the anatomy id as a string key and cuts its focus code
        /// to at most eight characters. It then returns the whole-tooth location under that code,
        /// so a focus code ABCDEFGH12 is looked up as ABCDEFGH. Returns null when the anatomy id is
        /// unknown or no whole-tooth entry has that code.
        /// </summary>
        public JournalLocationObject LastWholeTooth(int anatomyId)
        {
                JournalLocationObject location = ((JournalLocationObject) Locations[anatomyId + ""] );
            if (location != null)
            {
                string focusCode = location.FocusSksCode;
                    if(focusCode.Length > 8) 
                    {
                        focusCode = focusCode.Substring(0,8);
                    }
                location = ((JournalLocationObject) wholeteeth[focusCode]);
                    return location;    
            }
            return null;
        }


        /// <summary>
        /// Relays the base-class event to interface subscribers; nothing happens when there are
        /// none.
        /// </summary>
        private void DOSEvent(string Key)
        {
            if (DataOutOfSyncEventInterface != null)
                DataOutOfSyncEventInterface(Key);
        }

        /// <summary>
        /// GetSymbolTerm
        /// </summary>
        /// <param name="klassId"></param>
        /// <returns>string</returns>
        public string GetSymbolTerm(string klassId)
        {
            // Unknown, null or empty class ids give the placeholder "-" instead of null.
            JournalSymbolObject JSO =GetSymbol(klassId);
            if (JSO == null)
                return "-";
            return JSO.Term;
        }

        /// <summary>
        /// GetSymbol
        /// </summary>
        /// <param name="klassId"></param>
        /// <returns>JournalSymbolObject</returns>
        public JournalSymbolObject GetSymbol(string klassId)
        {
            // Null or empty ids return null before the dictionary is touched, since ContainsKey
            // throws on a null key.
            if (klassId == null || klassId == "")
            {
                return null;
            }

            if (Symbols.ContainsKey(klassId))
            {
                return Symbols[klassId];
            }
            return null;
        }

        /// <summary>
        /// GetLocation
        /// </summary>
        /// <param name="klassId"></param>
        /// <returns>JournalLocationObject</returns>
        public JournalLocationObject GetLocation(string klassId)
        {
            // Hashtable returns null for a missing key, so an unknown id yields null. The
            // placeholder with focus N/A is returned only when the lookup itself throws, for
            // example when Locations has not been loaded yet.
            try
            {
                JournalLocationObject _location = ((JournalLocationObject)Locations[klassId]);
                return _location;
            }
            catch (Exception)
            {
                JournalLocationObject jlo = new JournalLocationObject();
                jlo.Focus = "N/A";
                jlo.Laterality = "";
                return jlo;
            }
            
        }
        /// <summary>
        /// GetData
        /// </summary>
        /// <param name="Key"></param>
        /// <param name="DF"></param>
        /// <returns>JournalEntryObject[]</returns>
        public JournalEntryObject[] GetData(string Key, DataFilter DF)
        {

            // Each typed overload calls the matching base GetData and copies the result into a
            // JournalEntryObject array; a null result stays null rather than becoming an empty
            // array.
            DataObject[] ALTO = base.GetData(Key, DF);

            if (ALTO == null)
            {
                return null;
            }

            // CopyTo checks each element, so a base result holding anything other than
            // JournalEntryObject throws InvalidCastException.
            JournalEntryObject[] JETO = new JournalEntryObject[ALTO.GetLength(0)];
            ALTO.CopyTo(JETO, 0);
            return JETO;
        }
        
        /// <summary>
        /// GetData
        /// </summary>
        /// <param name="Key"></param>
        /// <returns>JournalEntryObject[]</returns>
        public JournalEntryObject[] GetData(string Key)
        {
            // Same copy as the filtered overload, without a filter.
            DataObject[] ALTO = base.GetData(Key);

            if (ALTO == null)
            {
                return null;
            }

            JournalEntryObject[] JETO = new JournalEntryObject[ALTO.GetLength(0)];
            ALTO.CopyTo(JETO, 0);
            return JETO;
        }

        /// <summary>
        /// GetData
        /// </summary>
        /// <param name="Key"></param>
        /// <param name="DFL"></param>
        /// <returns>JournalEntryObject[]</returns>
        public JournalEntryObject[] GetData(string Key, DataFilterList DFL)
        {
            DataObject[] ALTO = base.GetData(Key, DFL);

            if (ALTO == null)
            {
                return null;
            }

            JournalEntryObject[] JETO = new JournalEntryObject[ALTO.GetLength(0)];
            ALTO.CopyTo(JETO, 0);
            return JETO;
        }

        #region IDataManager implementation
        /// <summary>
        /// GetCreateCommand
        /// </summary>
        /// <returns>CreateCommand</returns>
        protected override CreateCommand GetCreateCommand()
        {
            // Overrides that give the base class the journal-entry command names and object types.
            return(new CreateCommand(XML_COMMAND_CREATE));
        }

        /// <summary>
        /// GetFindCommand
        /// </summary>
        /// <returns>FindCommand</returns>
        protected override FindCommand GetFindCommand()
        {
            return(new FindCommand(XML_COMMAND_FIND));
        }

        /// <summary>
        /// GetRemoveCommand
        /// </summary>
        /// <returns>RemoveCommand</returns>
        protected override RemoveCommand GetRemoveCommand()
        {
            return(new RemoveCommand(XML_COMMAND_REMOVE));
        }

        /// <summary>
        /// GetUpdateCommand
        /// </summary>
        /// <returns>UpdateCommand</returns>
        protected override UpdateCommand GetUpdateCommand()
        {
            return (new UpdateCommand(XML_COMMAND_UPDATE));
        }

        /// <summary>
        /// GetNewDataObject
        /// </summary>
        /// <returns>DataObject</returns>
        protected override DataObject GetNewDataObject()
        {
            return new JournalEntryObject();
        }

        /// <summary>
        /// Criteria objects are JournalEntryCriteria, the same type GetStatusHistory fills by hand.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new JournalEntryCriteria();
        }
        #endregion

        /// <summary>
        /// GetLocations
        /// </summary>
        protected virtual void GetLocations()
        {
            //Sender XML
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_GET_LOCATION_LIST);

            //Send request til server
            DataObject[] JTSTOArray = null;

            // The reply's DataObjects are cast to JournalLocationObject in the loop below,
            // matching the object given to the context here.
            RequestContext RC = new RequestContext(new JournalLocationObject(), true);
            IServerResponseParser SRP = TMCRequest.DoRequest(doc,RC);
            JTSTOArray = SRP.DataObjects;

            // ParserLocations and wholeteeth are reset at once, but Locations is swapped only
            // after the loop, so readers keep the old location table until the new one is
            // complete.
            ParserLocations = new Hashtable();
            Hashtable _hashLocations = new Hashtable();
            wholeteeth.Clear();
            
            foreach (JournalLocationObject _location in JTSTOArray)
            {

                // Add throws on a duplicate UniqueKey, which stops the load and leaves Locations
                // unchanged.
                _hashLocations.Add(_location.UniqueKey, _location);
                
                // The parser key is the focus with the laterality appended after a dot when
                // present. Focus F with laterality L gives F.L, and without laterality it gives F.
                // The first location for a key wins, and its anatomy id is stored as a string.
                string _location_key = _location.Focus;
                string _id = _location.AnatomyId.ToString();
                if(_location.Laterality != null && _location.Laterality.ToString() != "")
                {
                    _location_key = _location_key + "." + _location.Laterality.ToString();
                }
                if(!ParserLocations.ContainsKey(_location_key))
                {
                    ParserLocations.Add(_location_key, _id); 
                }

                // A location counts as a whole tooth only when it has no laterality code, a focus
                // code of at most eight characters and an anatomy id below 313. A second such
                // location with the same focus code makes Add throw.
                if (_location.LateralitySksCode == null || _location.LateralitySksCode =="")
                {
                    if (_location.FocusSksCode.Length <= 8 && _location.AnatomyId < 313)
                    {
                        wholeteeth.Add(_location.FocusSksCode, _location);
                    }
                }
            }

            

            Locations = _hashLocations;
        }
        
        /// <summary>
        /// GetTissueCodes
        /// </summary>
        /// <returns>Hashtable</returns>
        protected virtual Hashtable GetTissueCodes()
        {
            // Needs GetSymbols to have run, since it reads Symbols and writes into
            // ParserSoftParts. Each symbol whose class id starts with TMTBBA09 adds its term and
            // its synonym as keywords mapping to that class id. The table ignores case, so a
            // synonym that differs from a term only in case is skipped.
            log.Debug("looking for tissue skscodes");
            foreach (JournalSymbolObject _journalSymbol in Symbols.Values)
            {
                if (_journalSymbol.ClassId.ToString().StartsWith("TMTBBA09"))
                {
                    if (log.IsDebugEnabled) log.DebugFormat("Found Tissue code : {0}", _journalSymbol);
                    if (_journalSymbol.Term != null && !ParserSoftParts.ContainsKey(_journalSymbol.Term))
                        ParserSoftParts.Add(_journalSymbol.Term, new PrireRel.Journal.Parser.Model.Keyword(_journalSymbol.Term, _journalSymbol.ClassId.ToString()));
                    if (_journalSymbol.Synonym != null && !ParserSoftParts.ContainsKey(_journalSymbol.Synonym))
                        ParserSoftParts.Add(_journalSymbol.Synonym, new PrireRel.Journal.Parser.Model.Keyword(_journalSymbol.Synonym, _journalSymbol.ClassId.ToString()));
                }
            }
            log.DebugFormat("Returning a total of {0} tissue codes", ParserSoftParts.Count);
            return ParserSoftParts;
        }


        /// <summary>
        /// AddJournalNoteToDiag
        /// </summary>
        /// <param name="JEO"></param>
        /// <returns>object</returns>
        public object AddJournalNoteToDiag(JournalEntryObject JEO)
        {
            

            // Sends the note command built from the entry and then clears the cached data for it.
            // Returns the object it was given, not anything from the reply.
            AddJournalNoteToDiagCommand AJNTDC = new AddJournalNoteToDiagCommand(XML_COMMAND_ADD_JOURNAL_NOTE);            
            
            RequestContext RC = new RequestContext(new JournalEntryObject(),true);
            IServerResponseParser SRP = TMCRequest.DoRequest(AJNTDC.BuildXML(JEO),RC);

            //Clear the cache
            ClearSimpleCache(JEO);
            

            return JEO;           
        }

        /// <summary>
        /// AddNoteToJournal
        /// </summary>
        /// <param name="JEO"></param>
        /// <returns>object</returns>
        public object AddNoteToJournal(JournalEntryObject JEO)
        {
            // Same flow as AddJournalNoteToDiag, using the add-note command.
            AddNoteToJournalCommand AJNTDC = new AddNoteToJournalCommand(XML_COMMAND_ADD_NOTE_TO_JOURNAL);
            
            RequestContext RC = new RequestContext(new JournalEntryObject(),true);
            IServerResponseParser SRP = TMCRequest.DoRequest(AJNTDC.BuildXML(JEO),RC);

            //Clear the cache
            ClearSimpleCache(JEO);

            return JEO;
        }
        

        /// <summary>
        /// InvalidateGepjId
        /// </summary>
        /// <param name="JEO"></param>
        /// <returns>object</returns>
        public object InvalidateGepjId(JournalEntryObject JEO)
        {
            // Uses the plain DoRequest overload; the reply document is not read, and the cache is
            // cleared afterwards as for the note commands.
            InvalidateGepjIdCommand JCommand = new InvalidateGepjIdCommand(XML_COMMAND_INVALIDATE_GEPJ_ID);
            XmlDocument doMe = TMCRequest.DoRequest(JCommand.BuildXML(JEO));

            //Clear the cache
            ClearSimpleCache(JEO);

            return JEO;
        }

        /// <summary>
        /// Gets a list of patientids changed in GEpj between to dates
        /// </summary>
        /// <param name="startDate">The date to start searching from</param>
        /// <param name="endDate">The date to end searching at</param>
        /// <returns>List of patientids changed</returns>
        public List<int> GetAllPatientsChanged(DateTime startDate, DateTime endDate)
        {
            // The start and end dates ride in the diagnosis and intervention documented-date
            // properties of an otherwise empty entry passed to BuildXML.
            JournalEntryObject JEO = new JournalEntryObject();

            JEO.DiagnosisStatusDocumented = startDate;
            JEO.InterventionStatusDocumented = endDate;

            GetPatientsChanged JCommand = new GetPatientsChanged(XML_COMMAND_GET_ALL_PATIENTS_CHANGED);

            XmlDocument xmlDoc = TMCRequest.DoRequest(JCommand.BuildXML(JEO));

            DataObject[] PatResultSet = ParseResultToObjects(xmlDoc, new JournalPatientSearchObject());

            List<int> resultList = new List<int>();

            // Only the entity id of each parsed search object is kept.
            foreach (JournalPatientSearchObject jpso in PatResultSet)
            {
                resultList.Add(jpso.EntityId);
            }

            return resultList;
        }

        /// <summary>
        /// GetPatientsChanged
        /// </summary>
        /// <param name="UserId"></param>
        /// <param name="DT"></param>
        /// <returns>JournalPatientSearchObject[]</returns>
        public JournalPatientSearchObject[] GetPatientsChanged(int UserId, DateTime DT)
        {
            // User id and date ride in the diagnosis documented-by and documented-date properties;
            // a null parse result is returned as null.
            JournalEntryObject JEO = new JournalEntryObject();
            JEO.DiagnosisStatusDocumented = DT;
            JEO.DiagnosisStatusDocumentedBy = UserId;
            
            GetPatientsChanged JCommand = new GetPatientsChanged(XML_COMMAND_GET_PATIENTS_CHANGED);
            
            XmlDocument doMe = TMCRequest.DoRequest(JCommand.BuildXML(JEO));

            DataObject[] PatResultSet = ParseResultToObjects(doMe, new JournalPatientSearchObject());

            if (PatResultSet == null)
            {
                return null;
            }

            JournalPatientSearchObject[] JPSRA = new JournalPatientSearchObject[PatResultSet.GetLength(0)];
            PatResultSet.CopyTo(JPSRA, 0);
            return JPSRA;
        }

        public JournalVisualStatusObject GetJournalVisualStatusObject(int PatientId, DateTime DT)
        {
            DataObject[] JVSOs = null;

            //Sender XML
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_GET_TOOTH_STATUS);

            XmlNodeList results = null;
            // The patient id is appended to the body element through Item(0) without a check, so
            // the built command needs a body element.
            results = doc.GetElementsByTagName("body");
            XmlElement _addnode = null;
            _addnode = doc.CreateElement("patientId");
            _addnode.InnerText = Convert.ToString(PatientId);
            results.Item(0).AppendChild(_addnode);

            // A cut date is sent only when the requested day is not today. It is written as
            // year-month-day without zero padding, so month three is 3 rather than 03, followed by
            // the fixed time 23:59:00.0.
            if (!DT.Date.Equals(DateTime.Now.Date))
            {
                _addnode = doc.CreateElement("cutDate");
                string s;
                s = DT.Year + "-" + DT.Month + "-" + DT.Day + " 23:59:00.0";
                _addnode.InnerText = s;

                results.Item(0).AppendChild(_addnode);
            }

            XmlDocument doMe = TMCRequest.DoRequest(doc);
            if (doMe != null)
            {
                JVSOs = ParseResultToObjects(doMe, new JournalVisualStatusObject());
            }

            // No reply, an unparsed reply or an empty result all give null; otherwise only the
            // first parsed status object is returned.
            if (JVSOs == null)
            {
                return null;
            }

            if (JVSOs.Length == 0)
            {
                return null;
            }

            return (JournalVisualStatusObject)JVSOs[0];
        }
        /// <summary>
        /// GetSymbolList
        /// </summary>
        /// <param name="klassTypeId"></param>
        /// <returns>JournalSymbolObject[]</returns>
        public JournalSymbolObject[] GetSymbolList(string klassTypeId)
        {
            // The lookup ignores case because keys are stored lower-cased; a null klassTypeId
            // throws here.
            if (symbolList.ContainsKey(klassTypeId.ToLower()))
            {
                return symbolList[klassTypeId.ToLower()];
            }
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_GET_SYMBOL_LIST);

            XmlNodeList results = null;
            results = doc.GetElementsByTagName("body");
            XmlElement _addnode = null;
            _addnode = doc.CreateElement("klassTypeId");
            _addnode.InnerText = klassTypeId;
            results.Item(0).AppendChild(_addnode);

            RequestContext RC = new RequestContext(new JournalSymbolObject(), true);
            IServerResponseParser SRP = TMCRequest.DoRequest(doc, RC);

            List<JournalSymbolObject> res = new List<JournalSymbolObject>();
            foreach (JournalSymbolObject JSO in SRP.DataObjects)
            {
                res.Add(JSO);
            }
            // On this first fetch the cache and the caller get separate arrays. Later calls return
            // the cached array itself, so changing it alters what every later caller sees.
            symbolList[klassTypeId.ToLower()] = res.ToArray();

            return res.ToArray();
        }

        /// <summary>
        /// FindPatientsByJournalContents
        /// </summary>
        /// <param name="klassId"></param>
        /// <param name="statusKlassId"></param>
        /// <returns>List<JournalPatientSearchObject></returns>
        public List<JournalPatientSearchObject> FindPatientsByJournalContents(string klassId, string statusKlassId)
        {
            // Both ids are sent as child elements of the body, and the parsed objects are returned
            // as a list in reply order.
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_FIND_PATIENTS_BY_JOURNAL_CONTENTS);

            XmlNodeList results = null;

            results = doc.GetElementsByTagName("body");
            XmlElement _addnode = null;
            _addnode = doc.CreateElement("klassId");
            _addnode.InnerText = klassId;
            results.Item(0).AppendChild(_addnode);

            _addnode = doc.CreateElement("statusKlassId");
            _addnode.InnerText = statusKlassId;
            results.Item(0).AppendChild(_addnode);

            RequestContext RC = new RequestContext(new JournalPatientSearchObject(), true);
            IServerResponseParser SRP = TMCRequest.DoRequest(doc, RC);

            List<JournalPatientSearchObject> res = new List<JournalPatientSearchObject>();
            foreach (JournalPatientSearchObject JSO in SRP.DataObjects)
            {
                res.Add(JSO);
            }

            return res;
        }

        /// <summary>
        /// FindPatientsByJournalResultValues
        /// </summary>
        /// <param name="klassId"></param>
        /// <param name="fromValue"></param>
        /// <param name="toValue"></param>
        /// <returns>List<JournalPatientSearchObject></returns>
        public List<JournalPatientSearchObject> FindPatientsByJournalResultValues(string klassId, string fromValue, string toValue)
        {
            // The from and to values are sent as text exactly as given; no parsing or ordering
            // check happens here.
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_FIND_PATIENTS_BY_JOURNAL_RESULT_VALUES);

            XmlNodeList results = null;

            results = doc.GetElementsByTagName("body");
            XmlElement _addnode = null;
            _addnode = doc.CreateElement("klassId");
            _addnode.InnerText = klassId;
            results.Item(0).AppendChild(_addnode);

            _addnode = doc.CreateElement("fromValue");
            _addnode.InnerText = fromValue;
            results.Item(0).AppendChild(_addnode);

            _addnode = doc.CreateElement("toValue");
            _addnode.InnerText = toValue;
            results.Item(0).AppendChild(_addnode);

            RequestContext RC = new RequestContext(new JournalPatientSearchObject(), true);
            IServerResponseParser SRP = TMCRequest.DoRequest(doc, RC);

            List<JournalPatientSearchObject> res = new List<JournalPatientSearchObject>();
            foreach (JournalPatientSearchObject JSO in SRP.DataObjects)
            {
                res.Add(JSO);
            }

            return res;
        }

        /// <summary>
        /// GetSymbols
        /// </summary>
        protected virtual void GetSymbols()
        {
            // All five parser tables are recreated as case-insensitive tables, which empties them.
            // ParserSoftParts is filled afterwards by GetTissueCodes.
            Dictionary<string, JournalSymbolObject> _hashSymbols = new Dictionary<string, JournalSymbolObject>();
            ParserDiagnoses = CollectionsUtil.CreateCaseInsensitiveHashtable();
            ParserMedicaments = CollectionsUtil.CreateCaseInsensitiveHashtable();
            ParserInterventions = CollectionsUtil.CreateCaseInsensitiveHashtable();
            ParserMaterialUnits = CollectionsUtil.CreateCaseInsensitiveHashtable();
            ParserSoftParts = CollectionsUtil.CreateCaseInsensitiveHashtable();

                // Each listed class type is fetched through GetSymbolList, using its cache, and
                // merged into one dictionary keyed by class id. A class id that appears in two
                // lists makes Add throw and stops the load before Symbols is replaced.
                string[] _parameters = new string[10] {"TMTAA05","TMTAA01","TMTAA27","TMTAA02", "TMTAA20"
                                                    , "TMTAA24", "TMTAA25", "TMTAA26", "TMTB", "TMTAA00"};
                foreach(string _parameter in _parameters)
                {
                    JournalSymbolObject[] JSOArray2;
                    JSOArray2 = GetSymbolList(_parameter);

                    if(JSOArray2 != null)
                    {
                        foreach (JournalSymbolObject JSO in JSOArray2)
                        {
                            _hashSymbols.Add(JSO.ClassId, JSO);
                        }
                    }
                }

            Symbols = _hashSymbols;

        }

        /// <summary>
        /// GetVisualMetaData
        /// </summary>
        protected virtual void GetVisualMetaData()
        {
            // VisualMetaData is replaced with an empty table before the request, so a failed
            // request leaves it empty rather than holding the previous entries.
            VisualMetaData = new Hashtable();
            //Sender XML
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_GET_VISUAL_METADATA_CONFIG);

            RequestContext RC = new RequestContext(new JournalVisualMetaDataObject(), true);
            IServerResponseParser SRP = TMCRequest.DoRequest(doc, RC);
            DataObject[] JVMDOArray = SRP.DataObjects;
            

            if(JVMDOArray != null)
            {
                foreach (JournalVisualMetaDataObject _symbol in JVMDOArray)
            
            {
                // Keyed by UniqueKey; a duplicate key makes Add throw.
                VisualMetaData.Add(_symbol.UniqueKey, _symbol);
            }
            }
            

        }

        /// <summary>
        /// Returns an object with the visual config from DB based on classid
        /// </summary>
        /// <param name="ClassId"></param>
        /// <returns></returns>
        public JournalVisualMetaDataObject GetJournalVisualMetaDataObject(string ClassId)
        {
            // Unknown class ids return null; a null ClassId makes ContainsKey throw.
            if(!VisualMetaData.ContainsKey(ClassId))
            {
                return null;
            }
            return (JournalVisualMetaDataObject) VisualMetaData[ClassId];
        }

        /// <summary>
        /// Create
        /// </summary>
        /// <param name="AL"></param>
        /// <returns>JournalEntryObject[]</returns>
        public JournalEntryObject[] Create(JournalEntryObject[] AL)
        {

            // The user is asked at most once per call, and only when some entry has one of the
            // listed intervention codes.
            DialogResult DR = DialogResult.None;
            bool found = false;
            foreach (JournalEntryObject JEO in AL)
            {
                if (JEO.InterventionClassId != null)
                {
                    // Appending a comma and searching the comma-separated list matches whole
                    // codes. KEBA10 becomes KEBA10, and is found, while KEBA1 becomes KEBA1, and
                    // is not.
                    if ("KEBA00,KEBA10,KEBA99,".IndexOf(JEO.InterventionClassId + ",") != -1)
                    {
                        found = true;
                        break;
                    }
                }

            }
            if (found == true)
            {
                // On Yes every matching entry gets TMTABA04 in SysStatusForOtherOpen before
                // saving; on No the entries are saved unchanged.
                DR = (DialogResult)Interaction.MsgBox("Vil du afslutte eventelt bne diagnoser for de manglende tnder?", MsgBoxStyle.YesNo, "Tilfjelse til journal");
                if (DR == DialogResult.Yes)
                {
                    foreach (JournalEntryObject JEO in AL)
                    {
                        if (JEO.InterventionClassId != null)
                        {
                            if ("KEBA00,KEBA10,KEBA99,".IndexOf(JEO.InterventionClassId + ",") != -1)
                            {
                                JEO.SysStatusForOtherOpen = "TMTABA04";
                            }
                        }

                    }

                }
            }

            //Send til create og læs svar
            DataObject[] ALTO = base.Create(AL);

            // A null base result is passed on as null; otherwise the base objects are copied into
            // a typed array.
            if (ALTO == null)
            {
                
                return null;
            }

            JournalEntryObject[] JETO = new JournalEntryObject[ALTO.GetLength(0)];
            ALTO.CopyTo(JETO, 0);
            return JETO;
           
        }
        /// <summary>
        /// Create
        /// </summary>
        /// <param name="AL"></param>
        /// <param name="PatientId"></param>
        /// <param name="DocumenterId"></param>
        /// <param name="DeciderId"></param>
        /// <returns>JournalEntryObject[]</returns>
        public JournalEntryObject[] Create(JournalEntryObject[] AL, int PatientId, int DocumenterId, int DeciderId)
        {
            //Opsæt primære nøgler til DB
            foreach (JournalEntryObject JEO in AL)
            {
                // Every entry gets the patient id. Decider and documenter ids go only on the
                // intervention or diagnosis parts that have a class id, so an entry with both gets
                // them on both.
                JEO.PatientId = PatientId;

                if (JEO.InterventionClassId != null)
                {
                    JEO.InterventionStatusDecidedBy = DeciderId;
                    JEO.InterventionStatusDocumentedBy = DocumenterId;
                }
                if (JEO.DiagnosisClassId != null)
                {
                    JEO.DiagnosisStatusDecidedBy = DeciderId;
                    JEO.DiagnosisStatusDocumentedBy = DocumenterId;
                }
            }

            // Delegates to Create(AL), so the closing prompt can still appear.
            return Create(AL);
        }

        /// <summary>
        /// SetInterventionAndDiagnoseStatus
        /// </summary>
        /// <param name="elements"></param>
        public void SetInterventionAndDiagnoseStatus(ArrayList elements)
        {
            //Sender XML til command
            XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_SET_DIAGNOSE_AND_INTERVENTION_STATUS);

            // Each entry's serialised XML is copied under a new journalEntry element. If the body
            // element is missing, entries are left out but the request is still sent.
            XmlNodeList results = doc.GetElementsByTagName("body");

            foreach (JournalEntryObject JEOtmp in elements)
            {
                //Create XML element
                XmlElement _addnode = doc.CreateElement("journalEntry");

                //INDSÆT den nye XML element
                _addnode.InnerXml = JEOtmp.XML.FirstChild.InnerXml;
                if (results.Item(0) != null)
                {
                    results.Item(0).AppendChild(_addnode);
                }
            }
            // Only the first element's cache is cleared, after the request returns, so an empty
            // list throws only once the request has already been sent.
            ParseResult(TMCRequest.DoRequest(doc));

            //Clear the cache
            ClearSimpleCache((JournalEntryObject)elements[0]);
            



        }

        /// <summary>
        /// SetInterventionAndDiagnoseStatus
        /// </summary>
        /// <param name="journalEntryObject"></param>
        public void SetInterventionAndDiagnoseStatus(JournalEntryObject journalEntryObject)
        {
            // Wraps the entry in a list and goes through SetStatus, so it sends the
            // diagnose-status command, not the combined command used by the list overload.
            SetStatus(new ArrayList() { journalEntryObject });
        }


        /// <summary>
        /// SetStatus
        /// </summary>
        /// <param name="AL"></param>
        public void SetStatus(ArrayList AL)
        {
            // The first entry is read before anything is sent, so an empty list throws with no
            // request made; this is also the entry whose cache is cleared afterwards.
            JournalEntryObject JEO = (JournalEntryObject)AL[0];

            {
                XmlDocument doc = (new AbstractCommand()).Build(XML_COMMAND_SET_DIAGNOSE_STATUS);

                XmlNodeList results = null;

                results = doc.GetElementsByTagName("body");

                XmlElement _addnode = null;

                foreach (JournalEntryObject JEOtmp in AL)
                {
                    _addnode = doc.CreateElement("journalEntry");
                    _addnode.InnerXml = JEOtmp.XML.FirstChild.InnerXml;
                    // Unlike the combined-status method, a missing body element throws here
                    // instead of skipping entries.
                    results.Item(0).AppendChild(_addnode);
                }
                ParseResult(TMCRequest.DoRequest(doc));
            }


            //Clear the cache
            ClearSimpleCache(JEO);


        }

        /// <summary>
        /// SetStatus
        /// </summary>
        /// <param name="JEO"></param>
        public void SetStatus(JournalEntryObject JEO)
        {
            ArrayList AL = new ArrayList();
            AL.Add(JEO);
            SetStatus(AL);

        }
        /// <summary>
        /// PopulateDataset
        /// </summary>
        /// <param name="ds"></param>
        public void PopulateDataset(DataSet ds)
        {
            // Builds one table named Klass with KlassID as primary key, so adding a second row
            // with the same id throws a ConstraintException.
            ds.DataSetName = "GEpj";

            DataTable DTAB = new DataTable("Klass");
            DTAB.Columns.Add(new DataColumn("KlassID", typeof(string)));
            DTAB.PrimaryKey = new DataColumn[] { DTAB.Columns[0] };

            DTAB.Columns.Add(new DataColumn("Begreb", typeof(string)));
            DTAB.Columns.Add(new DataColumn("Noegleord", typeof(string)));
            DTAB.Columns.Add(new DataColumn("Synonym", typeof(string)));
            DTAB.Columns.Add(new DataColumn("KlassTypeID", typeof(string)));
            DTAB.Columns.Add(new DataColumn("Forklaring", typeof(string)));
            ds.Tables.Add(DTAB);

            object[] o = new object[6];

            foreach (JournalSymbolObject JSO in Symbols.Values)
            {
                // Symbols whose class id starts with TMTAA and symbols not marked used are left
                // out. The row array is reused for every row, because Rows.Add copies its values
                // into the new row.
                if (JSO.ClassId.StartsWith("TMTAA"))
                {

                }
                else
                {
                    if (JSO.IsUsed)
                    {
                        o[0] = JSO.ClassId;
                        o[1] = JSO.Term;
                        o[2] = JSO.Shortname;
                        o[3] = JSO.Synonym;
                        o[4] = JSO.Type;
                        o[5] = JSO.Explanation;


                        ds.Tables["Klass"].Rows.Add(o);

                    }

                }
            }

            // Three fixed rows are added after the loop; the TMTAA filter above keeps these ids
            // out of the loop, so they cannot collide on the primary key.
            o[0] = "TMTAA01";
            o[1] = "Diagnose";
            ds.Tables["Klass"].Rows.Add(o);

            o[0] = "TMTAA02";
            o[1] = "Intervention";
            ds.Tables["Klass"].Rows.Add(o);

            o[0] = "TMTAA20";
            o[1] = "Materiale";
            ds.Tables["Klass"].Rows.Add(o);


            // Only the default view is sorted; the table rows stay in insertion order.
            ds.Tables["Klass"].DefaultView.Sort = "KlassID Asc";


        }

        /// <summary>
        /// Dictionary
        /// </summary>
        public DataSet Dictionary
        {
            // Built on first access and then kept, so later changes to Symbols, such as those from
            // GetAllStaticData, do not show up in it.
            get
            {
                if (_Dictionary != null)
                {
                    return _Dictionary;
                }
                else
                {
                    DataSet ds = new DataSet();
                    PopulateDataset(ds);
                    _Dictionary = ds;
                    return _Dictionary;
                }
            }
        }

        /// <summary>
        /// GetSimpleKey
        /// </summary>
        /// <returns>string</returns>
        protected override string GetSimpleKey()
        {
            // The field name handed to the base class as its simple key; the journal-entry lookups
            // below pass the patient id as the key string.
            return ("patientId");
        }

        /// <summary>
        /// FindSCORRegistrations
        /// </summary>
        /// <param name="PatientId"></param>
        /// <returns>JournalSCORRegistrationObject[]</returns>
        public JournalSCORRegistrationObject[] FindSCORRegistrations(int PatientId)
        {
            // The registration object with the patient id set is used both to build the request
            // body and as the object the reply is parsed against.
            JournalSCORRegistrationObject JSRO = new JournalSCORRegistrationObject();
            JSRO.Patientid = PatientId;

            XmlDocument doc = (new AbstractCommand()).Build(JSRO, XML_COMMAND_FIND_SCOR_REGISTRATIONS);
            // The full request XML goes to the debug log.
            log.Debug("-----------FindSCORRegistration---------------");
            log.Debug(doc.InnerXml);
            XmlDocument response = TMCRequest.DoRequest(doc);

            DataObject[] ALDO = ParseResultToObjects(response, JSRO);

            // A null parse result stays null rather than becoming an empty array.
            if (ALDO == null)
            {
                return null;
            }

            JournalSCORRegistrationObject[] JSRA = new JournalSCORRegistrationObject[ALDO.GetLength(0)];
            ALDO.CopyTo(JSRA, 0);
            return JSRA;

        }

        /// <summary>
        /// Keeps the symbols whose class id starts with the group prefix, in input order; with
        /// AddWildcard a blank entry with class id 0 is put first. For example, prefix AB over AB1,
        /// CD2, AB3 gives AB1, AB3, or 0, AB1, AB3 with the wildcard.
        /// </summary>
        public JournalSymbolObject[] GetSymbolSubSection(JournalSymbolObject[] AL, string KlassGruppeId, bool AddWildcard)
        {
            List<JournalSymbolObject> ret = new List<JournalSymbolObject>();

            foreach (JournalSymbolObject obj in AL)
            {
                if (obj.ClassId.StartsWith(KlassGruppeId))
                    ret.Add(obj);
            }
            if (AddWildcard)
            {
                JournalSymbolObject tmp = new JournalSymbolObject();
                tmp.ClassId = "0";
                tmp.Term = "";
                tmp.Shortname = "";
                tmp.Synonym = "";
                tmp.IsStandardSKSCode = true;
                tmp.IsUsed = true;
                ret.Insert(0, tmp);
            }

            return ret.ToArray();
        }

        public JournalSymbolObject[] GetSymbolSubSection(JournalSymbolObject[] AL, string KlassGruppeId)
        {
            // Same filter without the wildcard entry.
            return GetSymbolSubSection(AL, KlassGruppeId, false);

        
        }

        /// <summary>
        /// The event is static, so subscribers hear of registrations from every manager instance.
        /// It is raised once the request returns, and the reply document is not examined.
        /// </summary>
        public void CreateSCORRegistration(JournalSCORRegistrationObject JSRO)
        {
            XmlDocument doc = (new AbstractCommand()).Build(JSRO, XML_COMMAND_CREATE_SCOR_REGISTRATION);

            XmlDocument response = TMCRequest.DoRequest(doc);

            if (SCORRegistrationCreated != null)
            {
                SCORRegistrationCreated(JSRO);
            }
        }

        

        #region IJournalSearchDataSource Members

        /// <summary>
        /// The interface members below mostly forward to the methods above or to configuration and
        /// utility classes.
        /// </summary>
        public JournalSymbolObject[] GetSymbols(string KlassType)
        {
            return GetSymbolList(KlassType);
        }

        public JournalEntryObject[] AddJournalEntries(JournalEntryObject[] AL)
        {
            return Create(AL);
        }

        /// <summary>
        /// Fetches a patient's entries through the base data path with a single-field filter on
        /// diagGepjId; the patient id string is the key.
        /// </summary>
        public JournalEntryObject[] GetJournalEntriesForDiagId(int patientId, int diagId)
        {
            return GetData(patientId.ToString(), new SingleFieldFilter("diagGepjId", diagId));
        }

        /// <summary>
        /// Works on a clone, so the caller's object is unchanged. The clone has an empty diagnosis
        /// status and diagnosis id -1 before it goes through SetStatus.
        /// </summary>
        public void SetInterventionStatus(JournalEntryObject JEO)
        {
            JournalEntryObject JEOnew = null;
            JEOnew = (JournalEntryObject)JEO.Clone();
            JEOnew.DiagnosisStatusClassId = "";
            JEOnew.DiagnosisGepjId = -1;
            SetStatus(JEOnew);
            

        }

        public JournalEntryObject[] GetJournalEntriesForParentDiagId(int PatientId, int parentDiagId)
        {
            // Same as the diagnosis lookup, but filtering on the parent-diagnosis field.
            return GetData(PatientId.ToString(), new SingleFieldFilter("diagUdgoererDelDiagnoseAf", parentDiagId));
        }

        public ArrayList GetPhrases()
        {
            // Phrases are held in TMCJournalConfig; SavePhrases replaces its list with the one
            // given.
            return TMCJournalConfig.JournalPhrases;
        }

        public void SavePhrases(ArrayList AL)
        {
            TMCJournalConfig.JournalPhrases = AL;
        }

        public void ChangeStatusOnDiagnose(ArrayList AL, string NewStatus)
        {
            // Status changes on diagnoses are handed to JournalUtils unchanged.
            JournalUtils.ChangeStatusOnDiagnose(AL, NewStatus);
        }

        public void ChangeStatusOnDiagnose(JournalEntryObject jeo, string NewStatus)
        {
            JournalUtils.ChangeStatusOnDiagnose(jeo, NewStatus);
        }

        public string GetJournalStandardElements()
        {
            return TMCJournalConfig.JournalStandardElements;
        }

        /// <summary>
        /// Explicit interface members, reachable only through IJournalSchemaDataProvider; an
        /// unknown id or an object that is not a DentistObject gives an empty string.
        /// </summary>
        string IJournalSchemaDataProvider.GetDentistInitials(int DentistId)
        {
            DentistObject dof = dm.GetObjectByID(DentistId.ToString()) as DentistObject;
           

            if (dof != null)
            {
                return dof.Initials;
            }
            return "";
        }

        string IJournalSchemaDataProvider.GetDentistName(int DentistId)
        {
            DentistObject dof = dm.GetObjectByID(DentistId.ToString()) as DentistObject;


            if (dof != null)
            {
                return dof.Name;
            }
            return "";
        }

        #endregion

        #region IJournalEditableDataProvider Members

        /// <summary>
        /// Event for when the data set is considered out-of-sync and is in need of refreshing
        /// </summary>
       public event DataOutOfSyncEventEventHandler DataOutOfSyncEventInterface;
        #endregion

        /// <summary>
        /// Always throws; a subclass that supports input controls has to override it.
        /// </summary>
        public virtual void SetupInputControl(Control Ctrl)
        {
            throw new NotSupportedException("SetupInputControl");
        }

        public delegate void SCORRegistrationDelegate(JournalSCORRegistrationObject JSRO);
        public static event SCORRegistrationDelegate SCORRegistrationCreated; 

        /// <summary>
        /// Get the status history for a specific JournalEntry
        /// </summary>
        /// <param name="JournalEntries"></param>
        /// <returns></returns>
        public JournalEntryStatusObject[] GetStatusHistory(JournalEntryObject[] JournalEntries)
        {
            // Null and empty input give an empty array with no request made, but a null parse
            // result further down returns null.
            if (JournalEntries == null) return new JournalEntryStatusObject[] { };
            if (JournalEntries.Length == 0) return new JournalEntryStatusObject[] { };

            FindCommand doc = new FindCommand(XML_COMMAND_GET_STATUS_HISTORY);

            // One list of seen ids is shared across diagnosis, intervention and material ids, so
            // the same number from any source yields only one criterion. Say entry one has
            // diagnosis 5 and intervention 7, and entry two has diagnosis 5 and intervention 5.
            // The criteria are then diagnosis 5 and intervention 7.
            ArrayList searchcriterias = new ArrayList();
            ArrayList ids = new ArrayList();
            JournalEntryCriteria jec = null;
            foreach (JournalEntryObject jeo in JournalEntries)
            {
                // Zero diagnosis and intervention ids are skipped.
                if (Convert.ToString(jeo.DiagnosisGepjId) != "" && jeo.DiagnosisGepjId != 0)
                {
                    if(!ids.Contains(jeo.DiagnosisGepjId))
                    {
                        jec = new JournalEntryCriteria();
                        jec.DiagnosisGepjId = jeo.DiagnosisGepjId;
                        ids.Add(jec.DiagnosisGepjId);
                        searchcriterias.Add(jec);
                    }
                }
                if (Convert.ToString(jeo.InterventionGepjId) != "" && jeo.InterventionGepjId != 0)
                {
                    if (!ids.Contains(jeo.InterventionGepjId))
                    {
                        jec = new JournalEntryCriteria();
                        jec.InterventionGepjId = jeo.InterventionGepjId;
                        ids.Add(jec.InterventionGepjId);
                        searchcriterias.Add(jec);
                    }
                }
                List<JournalMaterialObject> jmoA = jeo.MaterialList;
                if (jmoA != null)
                {
                    if (jmoA.Count > 0)
                    {
                        // Material ids are added as intervention criteria and, unlike the other
                        // two kinds, are not checked against zero.
                        foreach (JournalMaterialObject jmo in jmoA)
                        {
                            if (!ids.Contains(jmo.GepjID))
                            {
                                jec = new JournalEntryCriteria();
                                jec.InterventionGepjId = jmo.GepjID;
                                ids.Add(jec.InterventionGepjId);
                                searchcriterias.Add(jec);
                            }

                        }
                    }
                }
            }
            
            // All criteria go out in one request built by the find command.
            XmlDocument xdoc = TMCRequest.DoRequest(doc.Build(searchcriterias, XML_COMMAND_GET_STATUS_HISTORY));
            
            DataObject[] ALDO = ParseResultToObjects(xdoc, new JournalEntryStatusObject());

            if (ALDO == null)
            {
                return null;
            }

            JournalEntryStatusObject[] JESOA = new JournalEntryStatusObject[ALDO.GetLength(0)];
            ALDO.CopyTo(JESOA, 0);
            return JESOA;
            
        }
    }
}
