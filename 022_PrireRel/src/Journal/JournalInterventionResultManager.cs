/*
 * Sends intervention-result requests to the server and turns the replies into lists of
 * JournalInterventionResultObject. Each public call builds an XML command with
 * AbstractCommand().Build from the given objects or ids and a command name. It then sends the
 * command through TMCRequest.DoRequest and either reports whether a reply came back or runs the
 * reply through the inherited ParseResult. The base find command uses the same command name as the
 * full-tree request.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Xml;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;
using PrireRel.Data.XMLCommands;

namespace PrireRel.Journal
{
    /// <summary>
    ///  Manager - mapping between data object and database.
    /// </summary>
    public class JournalInterventionResultManager : DataManager
    {
        private const string XML_COMMAND_ADD_RESULT_TO_INTERVENTION = @"AddResultsToIntervention";
        private const string XML_COMMAND_GET_RESULTS_TO_INTERVENTION = @"GetResultsToIntervention";
        private const string XML_COMMAND_GET_FULL_RESULT_TREE = @"GetFullResultTree";
        private const string XML_COMMAND_UPDATE = "";
        private const string XML_COMMAND_CREATE = "";
        private const string XML_COMMAND_REMOVE = "";
        /// <summary>
        /// This shares its text with XML_COMMAND_GET_FULL_RESULT_TREE, so the inherited find path
        /// and GetFullResultTree name the same command.
        /// </summary>
        private const string XML_COMMAND_FIND = @"GetFullResultTree";

        public void Init()
        {
        }

        /// <summary>
        /// Scales TMCServerConfig.DataTimeout by 1000; for example, a setting of 30 gives 30000.
        /// </summary>
        public override int GetTimeOutValue()
        {
            return TMCServerConfig.DataTimeout * 1000; ;
        }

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

        // Specializations (not needed, no aggregates)
        protected override DataObject GetNewDataObject() { return new JournalInterventionResultObject(); }

        protected override DataObject GetNewCriteriaDataObject() { return null; }

        /// <summary>
        /// Adds results to intervention
        /// </summary>
        public bool AddResultsToIntervention(List<JournalInterventionResultObject> AL)
        {
            // Null or empty input returns false without contacting the server.
            if (AL == null || AL.Count == 0)
            {
                return false;
            }

            // The whole list goes into one command, so all results travel in a single request.
            XmlDocument resultsToIntervention = new AbstractCommand().Build((System.Collections.IList)AL, XML_COMMAND_ADD_RESULT_TO_INTERVENTION);
           
            IServerResponseParser response = null;
            IServerRequestContext requestContext = new RequestContext(GetNewDataObject(), false);
            response = TMCRequest.DoRequest(resultsToIntervention, requestContext);

            // A non-null response object is treated as success. Its content is not examined, so a
            // reply that reports a failure still returns true.
            if (response == null) return false;

            return true;
        }

        /// <summary>
        /// Returns Result Reference Objects associated with journal entry object
        /// </summary>
        public List<JournalInterventionResultObject> GetResultsToIntervention(JournalEntryObject JEO)
        {
            // The entry object is passed whole to Build as the request payload.
            XmlDocument resultsToInterventionCommand = new AbstractCommand().Build(JEO,
                                                                                   XML_COMMAND_GET_RESULTS_TO_INTERVENTION);

            XmlDocument resultsToIntervention = null;

            resultsToIntervention = TMCRequest.DoRequest(resultsToInterventionCommand);

            // There are three outcomes. No reply document gives an empty list. A reply that
            // ParseResult turns into null gives null. Otherwise the parsed objects come back in
            // reply order.
            if (resultsToIntervention != null)
            {
                DataObject[] results = ParseResult(resultsToIntervention);
                if (results == null) return null;
                List<JournalInterventionResultObject> res = new List<JournalInterventionResultObject>();
                // The typed foreach casts each parsed object, so a reply holding any other
                // DataObject type throws InvalidCastException.
                foreach (JournalInterventionResultObject iro in results)
                    res.Add(iro);
                return res;
            }
            else
            {
                return new List<JournalInterventionResultObject>();
            }
        }

        /// <summary>
        /// Wraps the single object in a one-element list, so exactly one id is sent.
        /// </summary>
        public List<JournalInterventionResultObject> GetFullResultTree(JournalInterventionResultObject JIRO)
        {
            List<JournalInterventionResultObject> journalInterventionResultObjects = new List<JournalInterventionResultObject>();
            journalInterventionResultObjects.Add(JIRO);

            return GetFullResultTree(journalInterventionResultObjects);
        }

        /// <summary>
        /// This overload always takes the XML path.
        /// </summary>
        public List<JournalInterventionResultObject> GetFullResultTree(List<JournalInterventionResultObject> journalInterventionResultObjects)
        {
            return GetFullResultTreeXML(journalInterventionResultObjects);
        }

        private List<JournalInterventionResultObject> GetFullResultTreeBinary(List<JournalInterventionResultObject> journalInterventionResultObjects)
        {
            StringBuilder resultIdStringBuilder = new StringBuilder();
            foreach (JournalInterventionResultObject journalInterventionResultObject in journalInterventionResultObjects)
            {
                if (resultIdStringBuilder.Length > 0)
                {
                    resultIdStringBuilder.Append(",");
                }

                resultIdStringBuilder.Append(journalInterventionResultObject.InterventionResultId);
            }

            XmlDocument resultsResultsToInterventionCommand = new AbstractCommand().Build("resultIds", resultIdStringBuilder.ToString(), XML_COMMAND_GET_FULL_RESULT_TREE);

            RequestContext requestContext = new RequestContext(new JournalInterventionResultObject(), true);
            IServerResponseParser response = TMCRequest.DoRequest(resultsResultsToInterventionCommand, requestContext);

            DataObject[] results = response.DataObjects;
            List<JournalInterventionResultObject> res = new List<JournalInterventionResultObject>();

            if (results != null)          
            {
                res.AddRange(results.Cast<JournalInterventionResultObject>());
            }
            
            return res;            
        }


        private List<JournalInterventionResultObject> GetFullResultTreeXML(List<JournalInterventionResultObject> journalInterventionResultObjects)
        {
            string resultIdString = "";
            JournalInterventionResultObject journalInterventionResultObject = null;
            // Joins the ids with commas in list order; for example, ids 5, 9 and 12 give "5,9,12".
            // A null list throws when enumerated.
            foreach (JournalInterventionResultObject jiro in journalInterventionResultObjects)
            {
                journalInterventionResultObject = jiro;
                if (resultIdString != "")
                {
                    resultIdString += ",";
                }

                resultIdString += Convert.ToString(journalInterventionResultObject.InterventionResultId);
            }

            // All ids travel as one "resultIds" value in a single request.
            XmlDocument resultsResultsToInterventionCommand = new AbstractCommand().Build("resultIds", resultIdString, XML_COMMAND_GET_FULL_RESULT_TREE);

            XmlDocument resultsToIntervention = null;

            resultsToIntervention = TMCRequest.DoRequest(resultsResultsToInterventionCommand);

            // A missing reply gives null here, unlike GetResultsToIntervention, which returns an
            // empty list in that case. Callers must check for null.
            if (resultsToIntervention != null)
            {
                DataObject[] results = ParseResult(resultsToIntervention);
                if (results == null) return null;
                List<JournalInterventionResultObject> res = new List<JournalInterventionResultObject>();
                // Each parsed object is cast as it is added, so a reply containing another
                // DataObject type throws InvalidCastException.
                foreach (JournalInterventionResultObject iro in results)
                    res.Add(iro);
                return res;
            }
            else
            {
                return null;
            }
        }
    }
}
