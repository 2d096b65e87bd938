/*
 * Application exception raised when a UIP cannot be started. One overload prefixes the message
 * with the UIP's ID and function name.
 */
using System;

namespace PrireRel.CybeTor.Framework
{
    public class UnableToStartUIPException : ApplicationException
    {
        public UnableToStartUIPException()
        { }

        public UnableToStartUIPException(string message)
            : this(message, null)
        { }

        /// <summary>
        /// Example: a UIP with ID "X1", function name "Demo" and message "failed" gives "[X1 -
        /// Demo] : failed".
        /// </summary>
        public UnableToStartUIPException(IUIProcess uip, string message)
        
            : this("[" + uip.ID + " - " + uip.FunctionName + "] : " + message)
		{}

		public UnableToStartUIPException(string message, System.Exception innerException)
			: base(message, innerException)
		{
		}
	}
}
