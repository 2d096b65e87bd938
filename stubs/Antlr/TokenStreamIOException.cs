// Stands in for antlr.TokenStreamIOException of the ANTLR 2 runtime: the lexer's reader failed.
using System;
using System.IO;

namespace antlr
{
    [Serializable]
    public class TokenStreamIOException : TokenStreamException
    {
        public IOException io;

        public TokenStreamIOException(IOException e)
            : base(e.Message, e)
        {
            io = e;
        }
    }
}
