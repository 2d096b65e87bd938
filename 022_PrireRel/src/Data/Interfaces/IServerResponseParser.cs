namespace PrireRel.Data.Interfaces
{
    using System.IO;

    using PrireRel.Data;

    /// <summary>
    /// Set the stream and factory object, then call ParseToObjects before reading any results.
    /// </summary>
    public interface IServerResponseParser
    {
        /// <summary>
        /// Sets the stream of data serialized.
        /// </summary>
        Stream SerializationStream { set; }

        /// <summary>
        /// Defines the expected/targeted object for found at the root of the serialization output.
        /// </summary>
        DataObject FactoryObject { set; }

        /// <summary>
        /// Returns the requested data objects from the serialization stream.
        /// </summary>
        DataObject[] DataObjects { get; }

        /// <summary>
        /// Retrieve the database ids of the objects cached during request.
        /// </summary>
        string[] CachedIds { get; }

        /// <summary>
        /// Retrieve the database ids of the objects removed during request.
        /// </summary>
        string[] RemovedIds { get; }

        /// <summary>
        /// Error code and message from the server, read after parsing.
        /// </summary>
        int ErrorCode { get; }

        string ErrorMessage { get;}
            
        /// <summary>
        /// Parses the serializaiton stream to its objects.
        /// </summary>
        void ParseToObjects();
    }
}
