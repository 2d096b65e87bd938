// Stands in for antlr.CharScanner of the ANTLR 2 runtime: the base of lexers. It looks ahead and
// consumes characters, keeps the line and column, collects the text of the token being read and
// makes tokens of it.
using System.Text;

namespace antlr
{
    public abstract class CharScanner : TokenStream
    {
        // What LA(i) gives past the end of the input.
        public const char EOF_CHAR = (char)0xFFFF;

        protected internal LexerSharedInputState inputState;
        // The text of the token being read: every consumed character is appended.
        protected internal StringBuilder text = new StringBuilder();

        public CharScanner(LexerSharedInputState state)
        {
            inputState = state;
        }

        public abstract Token nextToken();

        public virtual char LA(int i)
        {
            return inputState.input.LA(i);
        }

        // Moves past the next character, adds it to the token text and advances the column;
        // a lexer calls newline() itself after a line break.
        public virtual void consume()
        {
            char c = LA(1);
            if (c == EOF_CHAR)
            {
                return;
            }
            text.Append(c);
            inputState.input.consume();
            inputState.column++;
        }

        public virtual void newline()
        {
            inputState.line++;
            inputState.column = 1;
        }

        public virtual void match(char c)
        {
            if (LA(1) != c)
            {
                throw new MismatchedCharException(LA(1), c, false, this);
            }
            consume();
        }

        public virtual void match(string s)
        {
            for (int i = 0; i < s.Length; i++)
            {
                if (LA(1) != s[i])
                {
                    throw new MismatchedCharException(LA(1), s[i], false, this);
                }
                consume();
            }
        }

        // Starts a new token: empties the text and remembers where the token begins.
        public virtual void resetText()
        {
            text.Length = 0;
            inputState.tokenStartLine = inputState.line;
            inputState.tokenStartColumn = inputState.column;
        }

        public virtual string getText()
        {
            return text.ToString();
        }

        public virtual void setText(string s)
        {
            text.Length = 0;
            text.Append(s);
        }

        // A token of type t at the position where the current token began (see resetText).
        protected internal virtual Token makeToken(int t)
        {
            Token token = new Token();
            token.Type = t;
            token.setLine(inputState.tokenStartLine);
            token.setColumn(inputState.tokenStartColumn);
            return token;
        }

        public virtual int getLine()
        {
            return inputState.line;
        }

        public virtual int getColumn()
        {
            return inputState.column;
        }

        public virtual string getFilename()
        {
            return inputState.filename;
        }
    }
}
