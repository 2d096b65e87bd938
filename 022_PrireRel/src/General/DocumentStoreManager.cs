using System;
using System.Collections.Generic;
using System.Linq;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Datamanager responsible for the document store entity (documents with their status history).
    /// </summary>
    public class DocumentStoreManager : DataManager
    {
        /// <summary>
        /// XML update request keyword.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveDocumentStore";
        /// <summary>
        /// XML create request keyword.
        /// </summary>
        public const string XML_COMMAND_CREATE = "CreateDocumentStore";
        /// <summary>
        /// XML remove request keyword.
        /// </summary>
        public const string XML_COMMAND_REMOVE = "RemoveDocumentStore";
        /// <summary>
        /// XML find request keyword.
        /// </summary>
        public const string XML_COMMAND_FIND = "FindDocumentStores";

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(DocumentStoreManager.XML_COMMAND_CREATE);
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(DocumentStoreManager.XML_COMMAND_FIND);
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(DocumentStoreManager.XML_COMMAND_REMOVE);
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(DocumentStoreManager.XML_COMMAND_UPDATE);
        }

        protected override DataObject GetNewDataObject()
        {
            return new DocumentStoreObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new DocumentStoreObject();
        }

        public override int GetTimeOutValue()
        {
            return TMCServerConfig.DataTimeout * 1000;
        }

        /// <summary>
        /// Adds the status to the front of its document's status history (so it becomes the current
        /// status), decided now by the user, and saves the document.
        /// </summary>
        public void AddDocumentStoreStatus(DocumentStoreStatusObject status, int userId)
        {
            DocumentStoreObject document = (DocumentStoreObject)GetObjectByID(status.DocumentId.ToString());
            if (document == null)
            {
                throw new ArgumentException("No document with id " + status.DocumentId, "status");
            }
            List<DocumentStoreStatusObject> history = document.Items.ContainsKey(DocumentStoreObject.ITEM_STATUS) && document.Status != null ? document.Status : new List<DocumentStoreStatusObject>();
            status.Document_HistoryId = history.Count == 0 ? 1 : history.Max(s => s.Document_HistoryId) + 1;
            status.DecidedBy = userId;
            status.Decided = DateTime.Now;
            history.Insert(0, status);
            document.Status = history;
            Update(document);
        }

        /// <summary>
        /// Approves the document of the given (current) status: adds an approved status, keeping who
        /// documented it and when, decided now by the user.
        /// </summary>
        public void ApproveDocumentStatus(DocumentStoreStatusObject status, int userId)
        {
            DocumentStoreStatusObject approved = new DocumentStoreStatusObject();
            approved.DocumentStoreStatusId = DocumentStoreStatusObject.STATUSID_APPROVED;
            approved.DocumentId = status.DocumentId;
            approved.Documented = status.Documented;
            approved.DocumentedBy = status.DocumentedBy;
            AddDocumentStoreStatus(approved, userId);
        }
    }
}
