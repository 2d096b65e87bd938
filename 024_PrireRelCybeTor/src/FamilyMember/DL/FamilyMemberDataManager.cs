/*
 * Manages patient family members. Its overrides give the base DataManager the create, find, remove
 * and update command names and the object types it builds. The three extra find methods share one
 * path. Each fills a criteria object, builds an XML command from it under a server command name,
 * and sends it through TMCRequest.DoRequest. The parsed data objects are then copied into an
 * array. No state is kept between calls.
 */
using System.Collections.Generic;
using System.Linq;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using System.Xml;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;

namespace PrireRel.CybeTor.FamilyMember.DL
{
    public class FamilyMemberDataManager : DataManager
    {
        /// <summary>
        /// These server command names are used by the standard create, update, remove and find
        /// operations.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SavePatientFamilyMember";
        public const string XML_COMMAND_CREATE = "CreatePatientFamilyMember";
        public const string XML_COMMAND_REMOVE = "RemovePatientFamilyMember";
        public const string XML_COMMAND_FIND = "FindFamilyMembers";

        public FamilyMemberDataManager() { }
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
        /// Result objects are FamilyMemberObject, while criteria searches use the
        /// FamilyMemberCriteria subclass from the next override.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new FamilyMemberObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new FamilyMemberCriteria();
        }
        public virtual IEnumerable<FamilyMemberObject> FindPatientFamilyMembersNoSecondaryAddressCheck(int PatientId)
        {
            FamilyMemberCriteria SearchObj = new FamilyMemberCriteria();
            SearchObj.PatientId = PatientId;

            XmlDocument commandDocument = new AbstractCommand().Build(SearchObj, "FindPatientFamilyMembersNoSecondaryAddressCheck");

            IServerRequestContext requestContext = new RequestContext(new FamilyMemberObject(),true);
            IServerResponseParser response = TMCRequest.DoRequest(commandDocument, requestContext);
            // Parse and return family members
            List<FamilyMemberObject> allObjects = new List<FamilyMemberObject>();
            // The foreach casts each parsed data object to FamilyMemberObject, so a result of
            // another type throws InvalidCastException.
            foreach (FamilyMemberObject foundObject in response.DataObjects)
            {
                allObjects.Add(foundObject);
            }

            // A response with no data objects gives an empty array.
            return allObjects.ToArray();
        }
        /// <summary>
        /// Follows the same path as the method above, under the FindPatientFamilyMembers command.
        /// </summary>
        public virtual IEnumerable<FamilyMemberObject> FindPatientFamilyMembers(int PatientId)
        {
            FamilyMemberCriteria SearchObj = new FamilyMemberCriteria();
            SearchObj.PatientId = PatientId;

            XmlDocument commandDocument = new AbstractCommand().Build(SearchObj, "FindPatientFamilyMembers");

            IServerRequestContext requestContext = new RequestContext(new FamilyMemberObject(),true);
            IServerResponseParser response = TMCRequest.DoRequest(commandDocument, requestContext);
            // Parse and return family members
            List<FamilyMemberObject> allObjects = new List<FamilyMemberObject>();
            foreach (FamilyMemberObject foundObject in response.DataObjects)
            {
                allObjects.Add(foundObject);
            }

            return allObjects.ToArray();
        }

        /// <summary>
        /// Searches from the parent's side: the parent CPR goes into RelationId and is sent under
        /// FindPatientFamilyMembersByParent.
        /// </summary>
        public IEnumerable<FamilyMemberObject> FindPatientsByParent(string ParentCpr)
        {
            FamilyMemberCriteria SearchObj = new FamilyMemberCriteria();
            SearchObj.RelationId = ParentCpr;

            XmlDocument commandDocument = new AbstractCommand().Build(SearchObj, "FindPatientFamilyMembersByParent");

            IServerRequestContext requestContext = new RequestContext(new FamilyMemberObject(),true);
            IServerResponseParser response = TMCRequest.DoRequest(commandDocument, requestContext);
            // Parse and return family members
            List<FamilyMemberObject> allObjects = new List<FamilyMemberObject>();
            foreach (FamilyMemberObject foundObject in response.DataObjects)
            {
                allObjects.Add(foundObject);
            }

            return allObjects.ToArray();
        }
        
    }
}
