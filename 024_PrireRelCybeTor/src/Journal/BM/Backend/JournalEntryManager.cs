/*
 * Loads a patient's journal and journal changes from the server and prepares the parser keyword
 * tables. Construction runs init, which sorts the used symbols into the diagnose, intervention,
 * medicament and material-unit tables. GetPatientJournal sends a criteria request and merges the
 * returned diagnoses, interventions, materials and results into one sorted Journal list.
 * GetJournalChanges runs the find command and returns an empty list in place of null.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Xml;
using PrireRel.Data;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;
using static PrireRel.Framework.Statics;
using PrireRel.General;
using PrireRel.Journal;
using PrireRel.Journal.Parser.Model;
using Keyword = PrireRel.Journal.Parser.Model.Keyword;
using PrireRel.CybeTor.Journal.BM.Backend.ServerObjects;
using log4net;

namespace PrireRel.CybeTor.Journal.BM.Backend
{

    // Encapsulates the manipulation of the patientjournal and manages communication with the server
    // on this regard.
    // NOTA BENE: We dont use the api to fetch the journal, since it is more efficient to download it in smaller chunks when needed.

    public class JournalEntryManager : PrireRel.Journal.JournalEntryManager
    {
        private Hashtable lastSeen;

        public JournalEntryManager(PrireRel.General.DentistManager denDM) : base(denDM )
        {
            lastSeen = new Hashtable();
            // init scans every symbol on each construction and logs how long the scan took.
            init();
        }

        /// <summary>
        /// Returns null when the server sends no object list, or anything other than exactly one
        /// journal; otherwise it returns that single object with Journal rebuilt.
        /// </summary>
        public PatientJournalObject GetPatientJournal(int entityId, DateTime? snapshotDate, bool forceClearCache = false)
        {
            log.Debug("Calling GetPatientJournal for entity " + entityId + " for snapshotDate " + snapshotDate);

         JournalEntryCriteria criteria = new JournalEntryCriteria();
            criteria.Items["patientId"] = entityId;
            if (snapshotDate.HasValue) 
            {
                // cutDate is added only when a snapshot date is given; forceClearCache is always
                // sent.
                criteria.Items["cutDate"] = (DateTime)snapshotDate;
            }
            criteria.Items["forceClearCache"] = forceClearCache;

            XmlDocument request = new AbstractCommand().Build(criteria, "GetPatientJournalBinary");

            RequestContext context = new RequestContext(new PatientJournalObject(), this.UseBinaryProtocol);
            DataObject[] serverObjects = TMCRequest.DoRequest(request, context).DataObjects;
            if (serverObjects == null)
            {
                log.Warn("Server returned an error during getPatientJournal?. ArrayList was null");
                return null;
            }
            if (serverObjects.Length != 1)
            {
                log.Error("Server returned " + serverObjects.Length + " journals for the request. Cowardly refusing to guess which is the right one.");
                return null;
            }
            PatientJournalObject pjo = (PatientJournalObject)serverObjects[0];

            // reset the journal angrily.
            pjo.Journal = new ArrayList();
            // Journal is replaced, not appended to, by the four typed lists in turn; a null list
            // among them makes AddRange throw ArgumentNullException.
            pjo.Journal.AddRange(pjo.Diagnoses);
            pjo.Journal.AddRange(pjo.Interventions);
            pjo.Journal.AddRange(pjo.Materials);
            pjo.Journal.AddRange(pjo.Results);
            // ServerItemComparer decides the final order of the mixed items.
            pjo.Journal.Sort(new ServerItemComparer());

            return pjo;
        }

        private bool IsNumeric(string subject) 
        {
            // True for a string made only of digits, for example "123"; "", "-5" and "12a" give
            // false, and a null subject makes Regex.IsMatch throw.
            return Regex.IsMatch(subject, "^\\d+$");
        }

        public List<DataObject> GetJournalChanges(string entityId, DateTime? snapshotDate)
        {

            log.Debug("Calling getJournalChanges for entity " + entityId + " for snapshotDate " + snapshotDate);

            JournalEntryCriteria criteria = new JournalEntryCriteria();

            // A non-numeric id leaves PatientId unset; a numeric one too large for an int, for
            // example "99999999999", makes int.Parse throw OverflowException.
            if (IsNumeric(entityId))
            {
                // set the patientId
                criteria.PatientId = int.Parse(entityId);
            }

            if ( snapshotDate != null ) 
            {
                criteria.Items["cutDate"] = (DateTime)snapshotDate;
            }
            
            log.Debug("First time looking at data for this patient (entity: " + entityId + "). Just fetch all.");

            XmlDocument request = GetFindCommand().BuildXML(criteria);
            XmlDocument xmlDocument = TMCRequest.DoRequest(request);
            List<DataObject> diagnoses = ParseResult(xmlDocument);

            // NOTE: return an empty-list of there are no changes, since
            // this method is expected to return a none-null value
            if (diagnoses == null)
            {
                return new List<DataObject>();
                   
            }

            return diagnoses;
        }

        internal DataObject[] makeXmlToObjects(XmlDocument doc)
        {
            return ParseResultToObjects(doc, new BaseJournalOperation() );
        }

        /// <summary>
        /// Sends each used symbol to a table chosen by its Type: TMTAA01 or TMTAA27 to
        /// ParserDiagnoses, TMTAA02 to ParserInterventions, TMTAA20 to ParserMedicaments and
        /// TMTAA26 to ParserMaterialUnits. Symbols of other types are dropped, and unused symbols
        /// are only logged.
        /// </summary>
        private void init()
        {
            DateTime before = System.DateTime.Now;
            foreach (KeyValuePair<string, JournalSymbolObject> entry in Symbols)
            {
                JournalSymbolObject jSO = entry.Value;
                if (jSO.IsUsed)
                {
                    if (jSO.Type.Equals("TMTAA01") || jSO.Type.Equals("TMTAA27"))
                    {
                        AddToHash(ParserDiagnoses, jSO);
                    }
                    else if (jSO.Type.Equals("TMTAA02"))
                    {
                        AddToHash(ParserInterventions, jSO);
                    }
                    else if (jSO.Type.Equals("TMTAA20"))
                    {
                        AddToHash(ParserMedicaments, jSO);
                    }
                    else if (jSO.Type.Equals("TMTAA26"))
                    {
                        // Material units are keyed by Term alone; unlike AddToHash, no shortname
                        // entry is added.
                        if (!ParserMaterialUnits.ContainsKey(jSO.Term))
                        {
                            ParserMaterialUnits.Add(jSO.Term, new Keyword(jSO.Term, jSO.ClassId));
                        }
                    }
                }
                else
                {
                    log.DebugFormat("JSO : {0} not added to parser because it's inactive.", jSO);
                }
            }

            TimeSpan ts = DateTime.Now.Subtract(before);
            // TotalMinutes is fractional while Seconds is only the seconds part, so 90 seconds
            // logs as 1.5 minute(s) and 30 second(s).
            log.Debug("JournalEntryManager initialization complete after " + ts.TotalMinutes.ToString() + " minute(s) and " + ts.Seconds.ToString() + " second(s) ....");
        }

        /// <summary>
        /// Adds a Keyword under the symbol's Term and, when non-empty, under its Shortname too.
        /// Keys already present are kept, so the first symbol seen with a given term or shortname
        /// wins.
        /// </summary>
        private static void AddToHash(Hashtable ht, JournalSymbolObject JSO)
        {
            if (!ht.ContainsKey(JSO.Term))
            {
                ht.Add(JSO.Term, new Keyword(JSO.Term, JSO.ClassId));
            }

            string shortname = JSO.Shortname;
            if (shortname != null && shortname.Length > 0 && !ht.ContainsKey(JSO.Shortname))
            {
                ht.Add(shortname, new Keyword(JSO.Shortname, JSO.ClassId));
            }
        }


        
        static ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
