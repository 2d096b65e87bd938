/*
 * Application exception for an invalid main control. It offers the usual empty, message-only and
 * message-with-inner-exception constructors.
 */
using System;

namespace PrireRel.CybeTor.Framework
{
    public class MainControlIsInvalidException : ApplicationException
    {
        public MainControlIsInvalidException()
        { }

        public MainControlIsInvalidException(string message)
            : this(message, null)
        { }

        public MainControlIsInvalidException(string message, System.Exception innerException)
            : base(message, innerException)
        { }
    }
}
