using System;

namespace PrireRel.CybeTor.Framework 
{
    /// <summary>
    /// This exception is thrown when the given class that is expected to
    /// implement the UIP interfaces like IMenuContext, IDentistContext
    /// etc. etc. fails to implement the same.
    /// </summary>
    public class ExpectedWrapperInterfaceNotImplementedException : ApplicationException
    {
        /// <summary>
        /// With a null message, Exception supplies its default message text.
        /// </summary>
        public ExpectedWrapperInterfaceNotImplementedException() : this(null, null) { }

        public ExpectedWrapperInterfaceNotImplementedException(string message) : this(message, null) { }

        /// <summary>
        /// All overloads end here, so the inner exception is always passed to the base.
        /// </summary>
        public ExpectedWrapperInterfaceNotImplementedException(string message, Exception innerException)           
            : base(message, innerException) { }
    }
}
