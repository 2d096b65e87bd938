// Stands in for antlr.LexerSharedInputState of the ANTLR 2 runtime: a lexer's input and its
// position in it (line and column start at 1).
namespace antlr
{
    public class LexerSharedInputState
    {
        protected internal InputBuffer input;
        protected internal int line = 1;
        protected internal int column = 1;
        protected internal int tokenStartLine = 1;
        protected internal int tokenStartColumn = 1;
        protected internal string filename;

        public LexerSharedInputState(InputBuffer inbuf)
        {
            input = inbuf;
        }
    }
}
