// Stands in for antlr.TokenBuffer of the ANTLR 2 runtime: the look-ahead queue between a lexer
// and a parser. LA(i)/LT(i) look i tokens ahead (1 is the next one) and read from the lexer only
// as far as asked; LA(0)/LT(0) give the token consumed last.
using System.Collections.Generic;

namespace antlr
{
    public class TokenBuffer
    {
        protected TokenStream input;
        private readonly List<Token> queue = new List<Token>();
        private Token lastConsumed;

        public TokenBuffer(TokenStream input)
        {
            this.input = input;
        }

        private void fill(int amount)
        {
            while (queue.Count < amount)
            {
                queue.Add(input.nextToken());
            }
        }

        public int LA(int i)
        {
            Token t = LT(i);
            return t == null ? Token.INVALID_TYPE : t.Type;
        }

        public Token LT(int i)
        {
            if (i <= 0)
            {
                return lastConsumed;
            }
            fill(i);
            return queue[i - 1];
        }

        public void consume()
        {
            fill(1);
            lastConsumed = queue[0];
            queue.RemoveAt(0);
        }
    }
}
