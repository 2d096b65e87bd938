/*
 * Exception carrying a fixed message about an asynchronous operation already running.
 */
using System;

namespace PrireRel.Framework
{
    public class AlreadyRunningException : ApplicationException
    {
        public AlreadyRunningException() :
            base("Asynchronous operation already running") {
        }
    }
}
