/*
 * Signals a failure while reading the transfer schema; besides the standard constructors it builds
 * a message from expected and actual element names.
 */
using System;
using System.Runtime.Serialization;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.Exceptions {
    internal class SchemaReadException : Exception {
        public SchemaReadException()
        : base() {
        }

        public SchemaReadException(string message)
        : base(message) {
        }

        public SchemaReadException(string message, Exception innerException)
        : base(message, innerException) {
        }

        /// <summary>
        /// For example ("afsender", "patient") gives "Expected element afsender, got patient".
        /// </summary>
        public SchemaReadException(string expectedElement, string gotElement)
        : base("Expected element " + expectedElement + ", got " + gotElement) {
        }

        public SchemaReadException(SerializationInfo info, StreamingContext context)
        : base(info, context) {
        }
    }
}
