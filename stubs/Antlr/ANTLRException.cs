// Stands in for antlr.ANTLRException of the ANTLR 2 runtime: the base of its exceptions.
using System;

namespace antlr
{
    [Serializable]
    public class ANTLRException : Exception
    {
        public ANTLRException(string s)
            : base(s)
        {
        }

        public ANTLRException(string s, Exception inner)
            : base(s, inner)
        {
        }
    }
}
