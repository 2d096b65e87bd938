/*
 * Shared string constants for combo entries, a default journal code and two function-argument
 * keys.
 */
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.Framework
{
    public static class Constants
    {
        public const string COMBO_WILDCARD               = "Alle";
        public const string COMBO_NONE                   = "<INGEN>";
        public const string CONST_DEFAULT_JOURNAL        = "TMTJOUR000";

        /// <summary>
        /// Each of these two values equals its constant's name.
        /// </summary>
        public const string PLEASE_RETURN_FUNCTION_ARGS  = "PLEASE_RETURN_FUNCTION_ARGS";
        public const string RETURNED_FUNCTION_ARGS       = "RETURNED_FUNCTION_ARGS";
    }
}
