/*
 * Gives access to drug records held on a server: it searches drug descriptors, fetches full drug
 * records by SKU, and adds or removes drugs in the local catalogue. Each public method builds an
 * XML request with AbstractCommand.Build and sends it through Statics.TMCRequest.DoRequest. The
 * two lookups then read typed objects from the returned parser. The four generic command constants
 * all hold the same name, so the base-class create, update, remove and find commands share it.
 * Full drug records are cached per manager instance in LMSDrugs.
 */
using System.Collections.Generic;
using PrireRel.Data;
using System.Xml;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using PrireRel.Data.XMLCommands;
using System.Collections;

namespace PrireRel.Data.Drug
{
    public class DrugDataManager : DataManager
    {
        #region Constants
        public const string XML_COMMAND_UPDATE="NOTAVAILABLE";
        public const string XML_COMMAND_CREATE="NOTAVAILABLE";
        public const string XML_COMMAND_REMOVE="NOTAVAILABLE";
        public const string XML_COMMAND_FIND="NOTAVAILABLE";

        // The specific XML commands.
        public const string XML_COMMAND_FIND_DRUG_DISCRIPTORS="FindLMSDrugDescriptors";
        public const string XML_COMMAND_GET_LMS_DRUG="GetLMSDrug";
        public const string XML_COMMAND_ADD_LMS_DRUG_TO_LOCAL_CATALOGUE = "AddLMSDrugToLocalCatalogue";
        public const string XML_COMMAND_REMOVE_LMS_DRUG_FROM_LOCAL_CATALOGUE = "RemoveLMSDrugFromLocalCatalogue";
        #endregion

        #region Private Fields
        /// <summary>
        /// Cache of DrugObject entries keyed by the boxed int SKU. Only GetLMSDrug writes it,
        /// nothing removes entries, and the catalogue add and remove calls leave it unchanged.
        /// </summary>
        private Hashtable LMSDrugs;
        #endregion

        #region Constructors
        public DrugDataManager()
        {
            LMSDrugs = new Hashtable();
        }
        #endregion

        #region Overrides in DataManager
        /// <summary>
        /// Results and criteria both use DrugDescriptorObject, the summary type, not the full
        /// DrugObject.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new DrugDescriptorObject();
        }
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new DrugDescriptorObject();
        }
        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }
        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }
        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }
        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }
        #endregion

        #region Public methods    
        public DrugDescriptorObject[] FindDrugDescriptors(string searchString,DrugCatalogues catalogue)
        {
            Hashtable parameters=new System.Collections.Hashtable();            
            parameters.Add("searchString",searchString);
            // The catalogue goes as its integer value in text, so an enum member worth 2 is sent
            // as "2".
            parameters.Add("catalogue",((int)catalogue).ToString());
            XmlDocument document=(new AbstractCommand()).Build(parameters,XML_COMMAND_FIND_DRUG_DISCRIPTORS);            
            
            RequestContext context=new RequestContext(new DrugDescriptorObject(),true);
            IServerResponseParser parser=Statics.TMCRequest.DoRequest(document,context);
            List<DrugDescriptorObject> ret=new List<DrugDescriptorObject>();
            // Every returned object is cast to DrugDescriptorObject, and a response with no
            // objects gives an empty array.
            foreach (DrugDescriptorObject d in parser.DataObjects)
            {
                ret.Add(d);
            }
            return ret.ToArray();            
        }

        public DrugObject GetLMSDrug(int SKU)
        {
            // A hit returns the same cached instance each time, so changes a caller makes to it
            // show up in later calls.
            if(LMSDrugs.ContainsKey(SKU)) {
                return (DrugObject)LMSDrugs[SKU];
            }
            XmlDocument document=(new AbstractCommand()).Build("drugSKU",SKU.ToString(),XML_COMMAND_GET_LMS_DRUG);
            
            RequestContext context=new RequestContext(new DrugObject(),true);
            IServerResponseParser parser=Statics.TMCRequest.DoRequest(document,context);

            // Only the first returned object is cached and returned. A lookup with no result is
            // not cached, so it goes to the server again on the next call.
            if(parser.DataObjects.Length!=0) {
                LMSDrugs.Add(SKU,parser.DataObjects[0]);
                return (DrugObject) parser.DataObjects[0];
            }
            return null;
        }

        /// <summary>
        /// The server's response is not read here, and any cache entry for the SKU is kept as it
        /// was.
        /// </summary>
        public void AddDrugToLocalCatalogue(int SKU) {
            XmlDocument document=(new AbstractCommand()).Build("drugSKU",SKU.ToString(),XML_COMMAND_ADD_LMS_DRUG_TO_LOCAL_CATALOGUE);            
            Statics.TMCRequest.DoRequest(document);
        }
        public void RemoveDrugFromLocalCatalogue(int SKU) {
            XmlDocument document=(new AbstractCommand()).Build("drugSKU",SKU.ToString(),XML_COMMAND_REMOVE_LMS_DRUG_FROM_LOCAL_CATALOGUE);            
            Statics.TMCRequest.DoRequest(document);
        }
        #endregion
    }
}
