/*
 * Shared state for server response parsers: a new parser holds an empty DataObjects array, error
 * code 0, an empty error message and null cached and removed id lists. Subclasses fill these in
 * ParseToObjects, reading SerializationStream and FactoryObject, whose getters only subclasses can
 * use.
 */
using PrireRel.Data;
using PrireRel.Data.Interfaces;

 namespace PrireRel.Data.ServerInterface

 {
	public abstract class BaseParser : IServerResponseParser
	{
        public BaseParser()
        {
            DataObjects = new DataObject[0];
            ErrorCode = 0;
            ErrorMessage = "";
            CachedIds = null;
            RemovedIds = null;
        }

        public DataObject[] DataObjects { get; set; }
                    
        public string[] CachedIds { get ; protected set; }

        public string[] RemovedIds { get ; protected set; }

        public int ErrorCode { get; set; }

        public string ErrorMessage { get; set; }

        public DataObject FactoryObject { protected get; set; }

        public System.IO.Stream SerializationStream { protected get; set; }

        public abstract void ParseToObjects();


    }
}
