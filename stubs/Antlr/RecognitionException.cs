// Stands in for antlr.RecognitionException of the ANTLR 2 runtime: input that the grammar does
// not allow, with the file, line and column where it was found.
using System;

namespace antlr
{
    [Serializable]
    public class RecognitionException : ANTLRException
    {
        public string fileName;
        public int line;
        public int column;

        public RecognitionException(string s)
            : base(s)
        {
            line = -1;
            column = -1;
        }

        public RecognitionException(string s, string fileName, int line, int column)
            : base(s)
        {
            this.fileName = fileName;
            this.line = line;
            this.column = column;
        }

        public virtual int getLine()
        {
            return line;
        }

        public virtual int getColumn()
        {
            return column;
        }
    }
}
