// Stands in for antlr.MismatchedCharException of the ANTLR 2 runtime: the lexer wanted one
// character (expecting) and found another (foundChar).
using System;

namespace antlr
{
    [Serializable]
    public class MismatchedCharException : RecognitionException
    {
        public int foundChar;
        public int expecting;
        public bool matchNot;

        public MismatchedCharException(char c, char expecting_, bool matchNot_, CharScanner scanner)
            : base("Mismatched char", scanner.getFilename(), scanner.getLine(), scanner.getColumn())
        {
            foundChar = c;
            expecting = expecting_;
            matchNot = matchNot_;
        }

        public override string Message
        {
            get
            {
                return (matchNot ? "expecting anything but " : "expecting ") + charName(expecting) + ", found " + charName(foundChar);
            }
        }

        private static string charName(int c)
        {
            // ANTLR 2 writes '<EOF>' and escapes \n, \r and \t, whereas this stub writes EOF bare
            // and prints those characters as they are.
            if (c == CharScanner.EOF_CHAR)
                return "EOF";
            return "'" + (char)c + "'";
        }
    }
}
