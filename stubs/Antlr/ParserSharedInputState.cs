// Stands in for antlr.ParserSharedInputState of the ANTLR 2 runtime: the input a parser reads
// (its token buffer) and the file name used in error reports.
namespace antlr
{
    public class ParserSharedInputState
    {
        protected internal TokenBuffer input;
        protected internal string filename;

        public ParserSharedInputState(TokenBuffer input)
        {
            this.input = input;
        }
    }
}
