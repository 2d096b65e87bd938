/*
 * Exception type the bridge wrapper throws for each reported native failure.
 */
using System;

namespace PmBridge
{
    public class PmBridgeException : Exception
    {
        public PmBridgeException(string msg) : base(msg)
        {
        }
    }

}
