// Stands in for antlr.NoViableAltForCharException of the ANTLR 2 runtime: no token can start
// with the character found.
using System;

namespace antlr
{
    [Serializable]
    public class NoViableAltForCharException : RecognitionException
    {
        public char foundChar;

        public NoViableAltForCharException(char c, string fileName, int line, int column)
            : base("NoViableAlt", fileName, line, column)
        {
            foundChar = c;
        }

        public override string Message
        {
            get
            {
                if (foundChar == CharScanner.EOF_CHAR)
                    return "unexpected end of file";
                return "unexpected char: '" + foundChar + "'";
            }
        }
    }
}
