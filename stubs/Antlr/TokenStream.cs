// Stands in for antlr.TokenStream of the ANTLR 2 runtime: anything that hands out tokens one by
// one (a lexer).
namespace antlr
{
    public interface TokenStream
    {
        Token nextToken();
    }
}
