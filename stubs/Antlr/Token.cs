// Stands in for antlr.Token of the ANTLR 2 runtime: one token with its type, text and position
// (line and column start at 1).
namespace antlr
{
    public class Token
    {
        public const int INVALID_TYPE = TokenTypes.INVALID_TYPE;
        public const int EOF_TYPE = TokenTypes.EOF;
        // A lexer rule that returns a token of this type asks for the token to be dropped.
        public const int SKIP = -1;

        protected int type_ = INVALID_TYPE;
        protected string text;
        protected int line;
        protected int col;

        public int Type
        {
            get { return type_; }
            set { type_ = value; }
        }

        public virtual string getText()
        {
            return text;
        }

        public virtual void setText(string text)
        {
            this.text = text;
        }

        public virtual int getLine()
        {
            return line;
        }

        public virtual void setLine(int line)
        {
            this.line = line;
        }

        public virtual int getColumn()
        {
            return col;
        }

        public virtual void setColumn(int column)
        {
            col = column;
        }

        public override string ToString()
        {
            return "[\"" + text + "\",<" + type_ + ">,line=" + line + ",col=" + col + "]";
        }
    }
}
