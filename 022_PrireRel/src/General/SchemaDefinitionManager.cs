/*
 * Binds the generic DataManager create, find, remove and update hooks for schema definitions to
 * named server XML commands, and returns SchemaDefinitionObject and SchemaDefinitionCriteria as
 * the object and criteria types. Three extra operations bypass those hooks: attaching a clinic id,
 * detaching one, and deleting by SKS code. Each puts its arguments into a Hashtable, has
 * AbstractCommand build an XML request under one of the command names, and sends it with
 * TMCRequest.DoRequest, ignoring the reply. The request timeout comes from the shared server
 * configuration, multiplied into milliseconds.
 */
using System;
using System.Collections;
using System.Xml;
using PrireRel.Data;
using static PrireRel.Data.Statics;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// This manager for datahandling on a SchemaDefinition.
    /// It is used for vaccination-schemas or anaesthesia-schemas
    /// </summary>
    public class SchemaDefinitionManager : DataManager
    {

        /// <summary>
        /// Each name is the command string placed in the request by the matching Get...Command hook
        /// or extra method below.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveSchemaDefinition";
        public const string XML_COMMAND_CREATE = "CreateSchemaDefinition";
        public const string XML_COMMAND_REMOVE = "RemoveSchemaDefinition";
        public const string XML_COMMAND_FIND = "FindSchemaDefinitions";
        /// <summary>
        /// Attach and detach send the same two parameters and differ only in this command name.
        /// </summary>
        public const string XML_COMMAND_ATTACH_CLINIC_ID = "AttachClinicId";
        public const string XML_COMMAND_DETACH_CLINIC_ID = "DetachClinicId";
        /// <summary>
        /// Used only by UnitTestDeleteSKSForSchema.
        /// </summary>
        public const string XML_COMMAND_DELETE_SKS_FOR_SCHEMA = "DeleteSKSForSchema";
        #region Methods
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

        protected override DataObject GetNewDataObject()
        {
            return new SchemaDefinitionObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new SchemaDefinitionCriteria();
        }

        /// <summary>
        /// To perform detachment of clinic Ids.
        /// </summary>
        public void DetachClinicId(int ClinicId, string SKSKode)
        {
            // The catch only rethrows, so any build or request failure reaches the caller
            // unchanged.
            try
            {
                AbstractCommand CommandAbstract = new AbstractCommand();
                Hashtable parameters = new Hashtable();

                // The keys are the parameter names handed to AbstractCommand.Build together with
                // the command name.
                parameters.Add("clinicId", ClinicId);
                parameters.Add("sKSKode", SKSKode);

                XmlDocument formatedXML = CommandAbstract.Build(parameters, XML_COMMAND_DETACH_CLINIC_ID);
                // The server's reply document is discarded, so success shows only as the absence
                // of an exception.
                TMCRequest.DoRequest(formatedXML);
            }
            catch (Exception)
            {
                throw;
            }

        }

        /// <summary>
        /// To perform attachment of clinic Ids
        /// </summary>
        public void AttachClinicId(int ClinicId, string SKSKode)
        {
            try
            {
                AbstractCommand CommandAbstract = new AbstractCommand();
                Hashtable parameters = new Hashtable();

                parameters.Add("clinicId", ClinicId);
                parameters.Add("sKSKode", SKSKode);

                XmlDocument formatedXML = CommandAbstract.Build(parameters, XML_COMMAND_ATTACH_CLINIC_ID);
                TMCRequest.DoRequest(formatedXML);
            }
            catch (Exception)
            {
                throw;
            }

        }

        /// <summary>
        /// Unlike the attach and detach methods, this one swallows every exception, so a failed
        /// delete is silent to the caller.
        /// </summary>
        public void UnitTestDeleteSKSForSchema(string SKSKode)
        {
            try
            {
                AbstractCommand CommandAbstract = new AbstractCommand();
                Hashtable parameters = new Hashtable();

                parameters.Add("sKSKode", SKSKode);

                XmlDocument formatedXML = CommandAbstract.Build(parameters, XML_COMMAND_DELETE_SKS_FOR_SCHEMA);
                TMCRequest.DoRequest(formatedXML);
            }
            catch (Exception)
            {
            }

        }

        /// <summary>
        /// Get timeout value for http-request
        /// </summary>
        public override int GetTimeOutValue()
        {
            // The configured timeout is multiplied by 1000, so a setting of 30 becomes 30000.
            return Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
        }
        #endregion
    }
}
