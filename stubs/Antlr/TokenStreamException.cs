// Stands in for antlr.TokenStreamException of the ANTLR 2 runtime: a failure of the token
// source itself rather than of the grammar.
using System;

namespace antlr
{
    [Serializable]
    public class TokenStreamException : ANTLRException
    {
        public TokenStreamException(string s, Exception inner)
            : base(s, inner)
        {
        }
    }
}
