/*
 * Read-only access to computed document store history. The four standard command factories throw
 * NotImplementedException, so any base DataManager path that asks for a create, find, remove or
 * update command fails. Lookups go through FindDocumentStoreHistoriesComputed, which sends its own
 * find request for one document.
 */
using System;
using System.Collections.Generic;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using static PrireRel.Data.Statics;
using PrireRel.Data.XMLCommands;
using PrireRel.General.DocumentStore;

namespace PrireRel.General
{
    public class DocumentStoreHistoryComputedManager : DataManager
    {
        public const string XML_COMMAND_FIND_HISTORY = "FindDocumentStoreHistoriesComputed";
        
        protected override CreateCommand GetCreateCommand()
        {
            throw new NotImplementedException("Creating computed DocumentStore history entries is not allowed");
        }

        protected override FindCommand GetFindCommand()
        {
            throw new NotImplementedException("Finding computed DocumentStore history entries this way is not allowed");
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            throw new NotImplementedException("Deleting computed DocumentStore history entries is not allowed");
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            throw new NotImplementedException("Updating computed DocumentStore history entries is not allowed");
        }

        public IEnumerable<DocumentStoreHistoryComputedObject> FindDocumentStoreHistoriesComputed(int DocumentId)
        {
            var criteria = new DocumentStoreHistoryComputedCriteria();
            criteria.DocumentId = DocumentId;
            // The criteria carries only the document id, and the request uses this manager's
            // dedicated history keyword rather than GetFindCommand.
            var command = new FindCommand(DocumentStoreHistoryComputedManager.XML_COMMAND_FIND_HISTORY).BuildXML(criteria);
            var doc = TMCRequest.DoRequest(command);

            if (doc != null)
            {
                var results = DataManager.ParseResultToObjects<DocumentStoreHistoryComputedObject>(doc);

                if (results != null)
                {
                    return results;
                }
            }
            // A missing response or unparsed result gives an empty list, so callers never receive
            // null.
            return new List<DocumentStoreHistoryComputedObject>();
        }

        /// <summary>
        /// Returns an instance of the object managed by the manager class.
        /// </summary>
        /// <returns>DataObject</returns>
        protected override DataObject GetNewDataObject()
        {
            return new DocumentStoreHistoryComputedObject();
        }

        /// <summary>
        /// Returns a new criteria object based on the manager.
        /// </summary>
        /// <returns>DataObject (Criteria).</returns>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new DocumentStoreHistoryComputedCriteria();
        }

        /// <summary>
        /// Returns the number of milliseconds the sender waits when trying to communicate with the server.
        /// </summary>
        /// <returns>int</returns>
        public override int GetTimeOutValue()
        {
            // Converts the configured seconds to milliseconds; a setting of 30 gives 30000.
            return TMCServerConfig.BasicDataTimeout * 1000;
        }
    }
}
