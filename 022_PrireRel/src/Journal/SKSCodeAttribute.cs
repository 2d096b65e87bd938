using System;

namespace PrireRel.Journal
{
    /// <summary>
    /// Marks a journal form field, or an enum member standing for a coded choice, with the SKS
    /// code it is stored under.
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, AllowMultiple = false)]
    public class SKSCodeAttribute : Attribute
    {
        private string _code;

        public SKSCodeAttribute(string code)
        {
            _code = code;
        }

        public string Code
        {
            get { return _code; }
        }
    }
}
