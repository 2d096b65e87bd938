// Stands in for antlr.TokenTypes of the ANTLR 2 runtime: the token types the runtime reserves.
// Generated parsers number their own tokens from MIN_USER_TYPE on.
namespace antlr
{
    public class TokenTypes
    {
        public const int INVALID_TYPE = 0;
        public const int EOF = 1;
        public const int NULL_TREE_LOOKAHEAD = 3;
        public const int MIN_USER_TYPE = 4;
    }
}
