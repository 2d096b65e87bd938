/*
 * Handles server traffic for MedCom messages. The overrides give the generic DataManager the
 * command names and new message or criteria objects for create, find, remove and update. The extra
 * methods build XML commands directly, send them with TMCRequest.DoRequest and parse replies with
 * ParseResultToObjects. Message bodies go through their own body object, keyed by message id,
 * separately from the message record.
 */
#region

using System.Collections.Generic;
using System.Xml;

using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using static PrireRel.Data.Statics;
using PrireRel.Data.XMLCommands;

#endregion

namespace PrireRel.General.MedCom
{
    public class MedComMessageManager : DataManager
    {
        #region Constants

        public const string XML_COMMAND_UPDATE = "SaveMedComMessage";
        public const string XML_COMMAND_CREATE = "CreateMedComMessage";
        public const string XML_COMMAND_REMOVE = "RemoveMedComMessage";
        public const string XML_COMMAND_FIND = "FindMedComMessages";
        public const string XML_COMMAND_GET_MEDCOM_MESSAGE_BODY = "GetMedComMessageBody";
        public const string XML_COMMAND_SAVE_MEDCOM_MESSAGE_BODY = "SaveMedComMessageBody";

        #endregion
        #region Methods

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(
                    XML_COMMAND_CREATE
                );
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(
                    XML_COMMAND_FIND
                );
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(
                    XML_COMMAND_REMOVE
                );
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(
                    XML_COMMAND_UPDATE
                );
        }

        protected override DataObject GetNewDataObject()
        {
            return new MedComMessageObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new MedComMessageCriteria();
        }
        
        /// <summary>
        /// Configured basic-data timeout multiplied by 1000, so 30 becomes 30000.
        /// </summary>
        public override int GetTimeOutValue()
        {
            return TMCServerConfig.BasicDataTimeout * 1000;
        }

        /// <summary>
        /// Retrieves the MedCom message body from the server
        /// </summary>
        public string GetMedComMessageBody(int messageId)
        {
            var criteriaObject = new MedComMessageBodyCriteriaObject();
            criteriaObject.MessageId = messageId;

            // The criteria object, which holds just the message id, is turned into a request under
            // the GetMedComMessageBody command name.
            XmlDocument doc = new PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_GET_MEDCOM_MESSAGE_BODY).BuildXML(criteriaObject);
            XmlDocument result = TMCRequest.DoRequest(doc);
            // A null reply and an empty parse both end at the final null; when several bodies come
            // back, only the first one's text is returned.
            if (result != null)
            {
                List<MedComMessageBodyObject> msgBodies = ParseResultToObjects<MedComMessageBodyObject>(result);
                if (msgBodies != null && msgBodies.Count > 0)
                {
                    return msgBodies[0].MessageBody;
                }
            }
            return null;
        }

        /// <summary>
        /// Sends the SaveMedComMessageBody request to the server
        /// </summary>
        /// <param name="messageId"></param>
        /// <param name="body"></param>
        public void SaveMedComMessageBody(int messageId, string body)
        {
            MedComMessageBodyObject messageBody = new MedComMessageBodyObject();
            messageBody.MessageId = messageId;
            messageBody.MessageBody = body;

            // The body and its id are sent under the SaveMedComMessageBody command name, and the
            // reply from DoRequest is not read.
            XmlDocument doc = new PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_SAVE_MEDCOM_MESSAGE_BODY).BuildXML(messageBody);
            TMCRequest.DoRequest(doc);
        }

        /// <summary>
        /// Searches for messageBody records marked as containing a binary attachment
        /// </summary>
        /// <param name="objectIdentifiers">Binary Attachment ObjectIdentifiers (Guids)</param>
        /// <returns></returns>
        public List<MedComMessageBodyObject> FindBinaryAttachmentMessageBodies(params string[] objectIdentifiers)    
        {
            var key = "binaryObjectIds";
            // Identifiers are sent as one comma-joined value under binaryObjectIds, so ("a", "b")
            // becomes "a,b" and no arguments give an empty string.
            var value = string.Join(",", objectIdentifiers);

            var command = "FindBinaryAttachmentMessageBodies";
            // The command name is passed both to the FindCommand and as the last Build argument.
            XmlDocument doc = new PrireRel.Data.XMLCommands.FindCommand(command).Build(key, value, command);

            XmlDocument result = TMCRequest.DoRequest(doc);

            // Starts as an empty list, so a null reply returns an empty list; otherwise the parsed
            // list replaces it and is returned as it is.
            List<MedComMessageBodyObject> res = new List<MedComMessageBodyObject>();

            if (result != null)
            {
                res = ParseResultToObjects<MedComMessageBodyObject>(result);
            }

            return res;

        }
        /// <summary>
        /// Remove the specified MedCom message 
        /// </summary>
        /// <param name="medComMessageObjects">medcom message to delete</param>
        public void RemoveMedComMessage(MedComMessageObject medComMessageObjects)
        {
            // The given message object is built into a remove command under RemoveMedComMessage
            // and sent; the reply is not read.
            XmlDocument command = new PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE).BuildXML(medComMessageObjects);
            TMCRequest.DoRequest(command);
        }
        #endregion
    }
}
