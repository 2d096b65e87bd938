// Stands in for antlr.SemanticException of the ANTLR 2 runtime: input that parses but breaks a
// rule of meaning checked by the grammar's actions.
using System;

namespace antlr
{
    [Serializable]
    public class SemanticException : RecognitionException
    {
        public SemanticException(string s)
            : base(s)
        {
        }
    }
}
