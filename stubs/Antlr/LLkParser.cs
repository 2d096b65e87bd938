// Stands in for antlr.LLkParser of the ANTLR 2 runtime: the base of generated parsers with k
// tokens of look-ahead, read through a TokenBuffer over the lexer.
namespace antlr
{
    public class LLkParser
    {
        protected internal ParserSharedInputState inputState;
        // Indexed by token type; error messages name the tokens with it.
        protected internal string[] tokenNames;
        protected int k;

        public LLkParser(ParserSharedInputState state, int k_)
        {
            inputState = state;
            k = k_;
        }

        public LLkParser(TokenBuffer tokenBuf, int k_)
            : this(new ParserSharedInputState(tokenBuf), k_)
        {
        }

        public LLkParser(TokenStream lexer, int k_)
            : this(new TokenBuffer(lexer), k_)
        {
        }

        public virtual int LA(int i)
        {
            return inputState.input.LA(i);
        }

        public virtual Token LT(int i)
        {
            return inputState.input.LT(i);
        }

        public virtual void consume()
        {
            inputState.input.consume();
        }

        public virtual string getFilename()
        {
            return inputState.filename;
        }

        // Consumes the next token when it has type t, else throws MismatchedTokenException.
        public virtual void match(int t)
        {
            if (LA(1) != t)
            {
                throw new MismatchedTokenException(tokenNames, LT(1), t, false, getFilename());
            }
            consume();
        }
    }
}
