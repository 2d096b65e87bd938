/*
 * Sends journal transfer requests to a server and turns the replies into data objects. Each public
 * method builds an XmlDocument from the input object with a freshly created command, wraps a blank
 * object of the expected reply type and the UseBinaryProtocol setting in a RequestContext, and
 * passes both to TMCRequest.DoRequest. The replies are then checked for count and cast to the
 * caller's type. Only the two journal-import methods call ClearCache, and they do so after the
 * request returns; the check and export calls leave it alone.
 */
using System;
using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using System.Xml;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;
using PrireRel.Data.Interfaces;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    public class TransferDataManager : DataManager
    {
        protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        protected override PrireRel.Data.DataObject GetNewDataObject()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        /// <summary>
        /// Each getter returns a new command per call, so no command state carries over between
        /// requests.
        /// </summary>
        protected JournalImportCommand GetJournalImportCommand()
        {
            return new JournalImportCommand();
        }

        protected JournalImportStatusCommand GetJournalImportStatusCommand()
        {
            return new JournalImportStatusCommand();
        }

        protected JournalExportCommand GetJournalExportCommand()
        {
            return new JournalExportCommand();
        }

        protected CheckSKSListCommand GetCheckSKSCommand()
        {
            return new CheckSKSListCommand();
        }

        protected CheckBehandlerCommand GetCheckBehandlerCommand()
        {
            return new CheckBehandlerCommand();
        }

        public DataObjects.CheckBehandlerDataObject CheckBehandler(PrireRel.CybeTor.Journal.Transfer.DL.DataObjects.CheckBehandlerDataObject dataObj)
        {
            XmlDocument document = GetCheckBehandlerCommand().Build(dataObj);

            // UseBinaryProtocol is passed on unchanged with every request context.
            RequestContext requestContext = new RequestContext(new DataObjects.CheckBehandlerDataObject(), UseBinaryProtocol);
            DataObject[] result = TMCRequest.DoRequest(document, requestContext).DataObjects;
            // An empty reply throws; if more than one object comes back, only the first is
            // returned and the rest are dropped.
            if (result.Length == 0)
            {
                throw new Exception("Fik intet resultat tilbage fra serveren");
            }
            // The cast throws InvalidCastException if the parser returned an object of another
            // type.
            return (DataObjects.CheckBehandlerDataObject)result[0];
        }

        public DataObjects.CheckSKSListDataObject CheckSKS(PrireRel.CybeTor.Journal.Transfer.DL.DataObjects.CheckSKSListDataObject dataObj)
        {
            XmlDocument document = GetCheckSKSCommand().Build(dataObj);


            RequestContext requestContext = new RequestContext(new DataObjects.CheckSKSListDataObject(), UseBinaryProtocol);
            DataObject[] result = TMCRequest.DoRequest(document, requestContext).DataObjects;
            // This follows the same pattern as CheckBehandler: zero objects throw, and with
            // several the first wins.
            if (result.Length == 0)
            {
                throw new Exception("Fik intet resultat tilbage fra serveren");
            }
            return (DataObjects.CheckSKSListDataObject)result[0];
        }

        public PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferStatusDataObject[] GetJournalImportStatus(PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferStatusDataObject dataObj)
        {
            try
            {
                XmlDocument document = GetJournalImportStatusCommand().Build(dataObj);


                RequestContext requestContext = new RequestContext(new PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferStatusDataObject(), UseBinaryProtocol);
                IServerResponseParser parser = TMCRequest.DoRequest(document, requestContext);
                // ClearCache runs after the request succeeds and before the results are copied; if
                // DoRequest throws, the cache is not cleared.
                ClearCache();
                List<PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferStatusDataObject> journalTransferList = new List<PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferStatusDataObject>();
                // The typed loop variable casts each element, so one object of another type throws
                // InvalidCastException; an empty reply yields an empty array, not an exception.
                foreach (PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferStatusDataObject journalTransfer in parser.DataObjects)
                {
                    journalTransferList.Add(journalTransfer);
                }
                return journalTransferList.ToArray();
            }

            catch (Exception ex)
            {
                throw ex;
            }
        }

        public PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferOutcomeDataObject Import(
                    PrireRel.CybeTor.Journal.Transfer.DL.DataObjects.JournalTransferDataObject dataObj)
        {
            // Import takes a JournalTransferDataObject from this namespace but replies with an
            // outcome object from the Journal.DL.Transfer namespace.
            XmlDocument document = GetJournalImportCommand().Build(dataObj);


            RequestContext requestContext = new RequestContext(new PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferOutcomeDataObject(), UseBinaryProtocol);
            IServerResponseParser parser = TMCRequest.DoRequest(document, requestContext);
            // As with the status query, ClearCache is skipped when DoRequest throws.
            ClearCache();
            List<PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferOutcomeDataObject> journalTransferOutcomeList =
                new List<PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferOutcomeDataObject>();
            foreach (PrireRel.CybeTor.Journal.DL.Transfer.DataObjects.JournalTransferOutcomeDataObject journalTransferOutcome in parser.DataObjects)
            {
                journalTransferOutcomeList.Add(journalTransferOutcome);
            }
            // Only the first outcome is returned; an empty reply makes this index throw
            // ArgumentOutOfRangeException instead of the server-message exception that the other
            // methods raise.
            return journalTransferOutcomeList[0];
        }


        public DataObjects.JournalTransferDataObject Export(DataObjects.JournalTransferDataObject dataObj)
        {
            XmlDocument document = GetJournalExportCommand().Build(dataObj);


            RequestContext requestContext = new RequestContext(new DataObjects.JournalTransferDataObject(), UseBinaryProtocol);
            // Export is stricter than the check methods: it demands exactly one object back.
            DataObject[] result = TMCRequest.DoRequest(document, requestContext).DataObjects;
            if (result.Length == 0)
            {
                throw new Exception("Fik intet resultat tilbage fra serveren");
            }
            // More than one object is an error here, so a reply of two objects throws instead of
            // returning the first.
            if (result.Length > 1)
            {
                throw new Exception("Fik mere en et resultat tilbage fra serveren");
            }
            return (DataObjects.JournalTransferDataObject)result[0];
        }
    }
}
