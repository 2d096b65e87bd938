/*
 * Turns one line of an EDI response into a Hashtable of field name to value, choosing the layout
 * from the line's first three characters. For the fixed segment types, a delimiter array is turned
 * into a regex by ComposeRegEx, each captured group is stored under the name at the same position,
 * and "SEGTYPE" is added by hand. FTX lines take a separate path in which everything after the
 * fixed part is split on ':' and stored as one multi-line value. A line shorter than three
 * characters gives null, and an unknown segment type gives an empty Hashtable.
 */
using System.Collections;
using System.Reflection;
using log4net;
using System;
using System.Text.RegularExpressions;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace ElbeTo.Economy.MedCom
{
    internal class MedComResponseParser
    {
        #region Fields

        /// <summary>
        /// Literal pieces of a UNB line in order; the gaps between its 7 pieces carry the 6 values
        /// named in UNBNames.
        /// </summary>
        private readonly string[] UNB = {
                                            "UNB+", ":3+", ":14+", ":14+",
                                            ":", "+", "'"
                                        };

        /// <summary>
        /// One name per gap in UNB, in the same order; RegexParse requires exactly segments.Length
        /// - 1 names.
        /// </summary>
        private readonly string[] UNBNames = {
                                                 "UNOC", "AfsLok", "ModLok", "KuvSendtDato", "KuvSendtKl",
                                                 "KuvertNr"
                                             };

        /// <summary>
        /// 4 pieces, 3 gaps, matching the 3 names in UNHNames.
        /// </summary>
        private readonly string[] UNH = {
                                            "UNH+", "+", ":D:93A:ZZ:", "'"
                                        };

        private readonly string[] UNHNames = {"BrevNr.", "CONTRL", "VERSION"};

        /// <summary>
        /// 5 pieces, 4 gaps, matching UCINames.
        /// </summary>
        private readonly string[] UCI = {
                                            "UCI+", "+", ":14+", ":14+", "'"
                                        };

        private readonly string[] UCINames = {"OriginalKuvertNr", "OriginalModtLok", "OriginalAfsLok", "POSNEG"};

        /// <summary>
        /// 5 pieces, 4 gaps, matching UCMNames.
        /// </summary>
        private readonly string[] UCM = { "UCM+", "+", ":D:93A:UN:", "+", "'" };

        private readonly string[] UCMNames = { "OriginalBrevNr", "MEDXXX", "VERSION", "POSNEG" };

        /// <summary>
        /// 3 pieces, 2 gaps, matching UNTNames.
        /// </summary>
        private readonly string[] UNT = {"UNT+", "+", "'"};

        private readonly string[] UNTNames = {"+AntSeg", "BrevNr"};

        /// <summary>
        /// 3 pieces, 2 gaps, matching UNZNames.
        /// </summary>
        private readonly string[] UNZ = {"UNZ+", "+", "'"};

        private readonly string[] UNZNames = {"AntUNH", "KuvertNr"};

        /// <summary>
        /// Only the fixed head of an FTX line; RegexParseFreeText appends a catch-all group, so the
        /// 3 FTXNames cover the 2 gaps plus the trailing text.
        /// </summary>
        private readonly string[] FTXstart = {"FTX+", "+", "++"};

        private readonly string[] FTXNames = {"TEXTNR", "FORMAT", "AfvisningsAarsag"};

        #endregion

        public System.Collections.Hashtable Parse(string EDILine)
        {
            // Guards the Substring(0, 3) below, which would throw on a line shorter than three
            // characters.
            if (EDILine.Length < 3)
                return null;

            Hashtable responseHandler = new Hashtable();

            // Any prefix not listed falls through and returns the empty Hashtable created above,
            // not null.
            switch (EDILine.Substring(0, 3))
            {
                case "UNB":
                    responseHandler = RegexParse(UNB, UNBNames, EDILine);
                    break;
                case "UNH":
                    responseHandler = RegexParse(UNH, UNHNames, EDILine);
                    break;
                case "UCI":
                    responseHandler = RegexParse(UCI, UCINames, EDILine);
                    break;
                case "UCM":
                    responseHandler = RegexParse(UCM, UCMNames, EDILine);
                    break;
                case "UNT":
                    responseHandler = RegexParse(UNT, UNTNames, EDILine);
                    break;
                case "UNZ":
                    responseHandler = RegexParse(UNZ, UNZNames, EDILine);
                    break;
                case "FTX":
                    responseHandler = RegexParseFreeText(EDILine);
                    break;
            }

            return responseHandler;
        }

        /// <summary>
        /// Alternates predicates with variables, so n predicates produce n - 1 variables and the
        /// pattern ends on the last literal, usually the "'" terminator.
        /// </summary>
        private string ComposeRegEx( string[] predicates )
        {
            var regBuilder = new RegexBuilder();

            for( int i = 0; i < predicates.Length; i++ )
            {
                regBuilder.AddPredicate( predicates[i] );
                if( ( i + 1 ) < predicates.Length ) // dont.. if we're out of predicates
                    regBuilder.AddVariable();
            }

            return regBuilder.ToString();
        }

        private Hashtable RegexParseFreeText( string input )
        {
            Hashtable ht = new Hashtable();
            ht.Add( "SEGTYPE", "FTX" );

            // The "(.*)" is appended after everything the builder produced, so whenever groups
            // exist it is always the last one.
            var regEx = new Regex( ComposeRegEx( FTXstart ) + "(.*)" );

            foreach( Match m in regEx.Matches( input ) )
            {
                for( int i = 1; i < m.Groups.Count; i++ )
                {
                    // Example: a trailing value "line one: line two'" is split on ':' into two
                    // parts, each trimmed and followed by Environment.NewLine, and stored as one
                    // string under the last FTX name.
                    if( i == m.Groups.Count - 1 ) // last match includes a ' terminator, and we want them all in one big lump..
                    {
                        string[] lines = m.Groups[i].Value.Split( ':' );

                        string lumpedLines = String.Empty;
                        foreach( string line in lines )
                        {
                            lumpedLines += line.Trim() + Environment.NewLine;
                        }
                        // Hashtable.Add throws ArgumentException on a key that is already present,
                        // so a second match in the same line would fail here.
                        ht.Add( FTXNames[FTXNames.Length - 1], lumpedLines );
                    }
                    else // the rest we add normally
                    {
                        // Group i goes under name i - 1, because group 0 is the whole match.
                        ht.Add( FTXNames[i - 1], m.Groups[i].Value );
                    }
                }
            }

            return ht;
        }

        private Hashtable RegexParse(string[] segments, string[] segmentNames, string input)
        {
            // Each gap between literals needs exactly one name; for UNB that means 7 segments and
            // 6 names.
            if (segmentNames.Length != (segments.Length - 1))
            {
                throw new ArgumentException("Length of segmentNames array is not correct. Should have been segments.Length - 1");
            }

            // The type is the first three characters of the first literal: "UNB+" gives "UNB".
            string SegType = segments[0].Substring(0, 3);
            Hashtable Result = new Hashtable();

            // Add segment type manually, since this isnt capture by the regEx
            Result.Add("SEGTYPE", SegType);

            // Build the regEx
            Regex regEx = new Regex(ComposeRegEx(segments));
            // Match reponse textline to regEx pattern
            MatchCollection allMatches = regEx.Matches(input);

            // A line that does not match yields only SEGTYPE. More groups than names throws
            // IndexOutOfRangeException, which is logged and rethrown. A second match repeats keys,
            // and Add throws ArgumentException for those, which this handler does not catch.
            try
            {
                foreach (Match m in allMatches)
                {
                    for (int i = 1; i < m.Groups.Count; i++)
                    {
                        Result.Add(segmentNames[i - 1], m.Groups[i].Value);
                    }
                }
            }
            catch (IndexOutOfRangeException)
            {
                log.Error("Found an unexpected number of results");
                throw;
            }

            return Result;
        }

        #region Logging declaration
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        #endregion        
    }
}
