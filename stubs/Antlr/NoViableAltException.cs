// Stands in for antlr.NoViableAltException of the ANTLR 2 runtime: no alternative of a rule can
// start with the token found.
using System;

namespace antlr
{
    [Serializable]
    public class NoViableAltException : RecognitionException
    {
        public Token token;

        public NoViableAltException(Token t, string fileName_)
            : base("NoViableAlt", fileName_, t == null ? -1 : t.getLine(), t == null ? -1 : t.getColumn())
        {
            token = t;
        }

        public override string Message
        {
            get
            {
                if (token == null)
                    return "unexpected end of input";
                if (token.Type == Token.EOF_TYPE)
                    return "unexpected end of file";
                return "unexpected token: " + token.getText();
            }
        }
    }
}
