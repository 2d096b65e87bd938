// Stands in for antlr.TokenStreamRecognitionException of the ANTLR 2 runtime: a lexer error
// (recog) passed out of nextToken() to the parser.
using System;

namespace antlr
{
    [Serializable]
    public class TokenStreamRecognitionException : TokenStreamException
    {
        public RecognitionException recog;

        public TokenStreamRecognitionException(RecognitionException re)
            : base(re.Message, re)
        {
            recog = re;
        }
    }
}
