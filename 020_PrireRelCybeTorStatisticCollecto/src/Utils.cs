using System;
using System.Collections.Specialized;
using System.Text.RegularExpressions;

namespace PrireRel.CybeTor.StatisticCollector
{
    internal class Utils
    {
        /// <summary>
        /// Names and values keep their original text, and the first value seen for a name wins;
        /// later repeats are ignored.
        /// </summary>
        public StringDictionary parseArguments(string[] Args)
        {
            StringDictionary Parameters = new StringDictionary();
            // Splits off a leading -, -- or /, and the first = or :, into at most three parts.
            Regex Spliter = new Regex(@"^-{1,2}|^/|=|:", RegexOptions.IgnoreCase | RegexOptions.Compiled);
            // Strips at most one quote character from each end of a value.
            Regex Remover = new Regex(@"^['""]?(.*?)['""]?$", RegexOptions.IgnoreCase | RegexOptions.Compiled);
 
            String Parameter = null;
            String[] Parts;
 
            // Valid parameters forms:
            // {-,/,--}param{ ,=,:}((",')value(",'))
            // Examples: 
            // -param1 value1 --param2 /param3:"Test-:-work" 
            //   /param4=happy -param5 '--=nice=--'
            foreach (String Txt in Args)
            {
                // Look for new parameters (-,/ or --) and a
                // possible enclosed value (=,:)
                // A waiting switch takes the next argument whole unless that argument starts a new switch.
                Parts = (Parameter != null && !Txt.StartsWith("-") && !Txt.StartsWith("/"))
                    ? new String[] { Txt }
                    : Spliter.Split(Txt,3);
 
                // One part means a bare value, two a switch name, three a name with an inline
                // value.
                switch(Parts.Length)
                {
                // Found a value (for the last parameter 
                // found (space separator))
                case 1:
                    // A value with no waiting switch before it is dropped.
                    if(Parameter != null)
                    {
                        if(!Parameters.ContainsKey(Parameter)) 
                        {
                            Parts[0] = 
                                Remover.Replace(Parts[0], "$1");
                            
                            Parameters.Add(Parameter, Parts[0]);
                        }
                        Parameter=null;
                    }
                    // else Error: no parameter waiting for a value (skipped)
                    break;
 
                // Found just a parameter
                case 2:
                    // The last parameter is still waiting. 
                    // With no value, set it to true.
                    if(Parameter!=null)
                    {
                        if(!Parameters.ContainsKey(Parameter)) 
                            Parameters.Add(Parameter,"true");
                    }
                    // The name is held until the next argument shows whether a value follows.
                    Parameter=Parts[1];
                    break;
 
                // Parameter with enclosed value
                case 3:
                    // The last parameter is still waiting. 
                    // With no value, set it to true.
                    if(Parameter != null)
                    {
                        if(!Parameters.ContainsKey(Parameter))
                            Parameters.Add(Parameter, "true"); 
                    }
 
                    Parameter=Parts[1];
 
                    // Remove possible enclosing characters (",')
                    if(!Parameters.ContainsKey(Parameter))
                    {
                        // Because the split stops at three parts, a value such as "Test-:-work"
                        // keeps its later colons and dashes.
                        Parts[2] = Remover.Replace(Parts[2], "$1");
                        Parameters.Add(Parameter, Parts[2]);
                    }
 
                    Parameter = null;
                    break;
                }
            }
            // In case a parameter is still waiting
            if(Parameter != null)
            {
                // A switch given last with no value is stored as the string "true".
                if(!Parameters.ContainsKey(Parameter)) 
                    Parameters.Add(Parameter, "true");
            }
 
            return Parameters;
        }
    }
}
