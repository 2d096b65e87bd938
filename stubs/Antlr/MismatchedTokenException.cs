// Stands in for antlr.MismatchedTokenException of the ANTLR 2 runtime: the parser wanted one
// token type (expecting) and found another (token).
using System;

namespace antlr
{
    [Serializable]
    public class MismatchedTokenException : RecognitionException
    {
        public Token token;
        public int expecting;
        public bool matchNot;
        internal string[] tokenNames;

        public MismatchedTokenException(string[] tokenNames_, Token token_, int expecting_, bool matchNot_, string fileName_)
            : base("Mismatched Token", fileName_, token_ == null ? -1 : token_.getLine(), token_ == null ? -1 : token_.getColumn())
        {
            tokenNames = tokenNames_;
            token = token_;
            expecting = expecting_;
            matchNot = matchNot_;
        }

        /// <summary>
        /// The message always names a single expected token; the ANTLR 2 class also words range and
        /// set mismatches, which this stub cannot report.
        /// </summary>
        public override string Message
        {
            get
            {
                string found = token == null ? "nothing" : "'" + token.getText() + "'";
                return (matchNot ? "expecting anything but " : "expecting ") + tokenName(expecting) + ", found " + found;
            }
        }

        private string tokenName(int type)
        {
            if (tokenNames != null && type >= 0 && type < tokenNames.Length)
            {
                return tokenNames[type];
            }
            return "<" + type + ">";
        }
    }
}
