using System.Text;
using System.Text.RegularExpressions;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    /// <summary>
    /// Builds a regular expression from literal text and captures, in the order they are added.
    /// </summary>
    public class RegexBuilder
    {
        private const string VARIABLE = @"(.+)";
        private readonly StringBuilder pattern = new StringBuilder();

        /// <summary>
        /// Text that must stand there as it is; characters such as '+' match themselves.
        /// </summary>
        public void AddPredicate(string predicate)
        {
            pattern.Append(Regex.Escape(predicate));
        }

        /// <summary>
        /// A capture of one or more characters.
        /// </summary>
        public void AddVariable()
        {
            pattern.Append(VARIABLE);
        }

        public override string ToString()
        {
            return pattern.ToString();
        }
    }
}
