/*
 * Parses MedCom receipt lines into ReceiptRow tables keyed by field name. Parse picks a layout
 * from a line's first three characters. RegexParse turns that layout's literal pieces into a
 * pattern with one variable between each pair, then stores each captured group under the matching
 * name, plus a SEGTYPE entry. FTX lines go through RegexParseFreeText instead, which captures the
 * rest of the line and splits it on colons. GetKeyValue reads fields back and gives an empty
 * string for absent keys.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Text.RegularExpressions;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom
{
    class MedComReceiptParser
    {
        /// <summary>
        /// Each layout pairs literal pieces with names, and n pieces give n-1 variables and so n-1
        /// names. UNH, for example, has four pieces and three names: BrevNr., CONTRL and VERSION.
        /// </summary>
        readonly string[] UNB = new string[] { "UNB+", ":3+", ":14+", ":14+", ":", "+", "\'" };
        readonly string[] UNBNames = new string[] { "UNOC", "AfsLok", "ModLok", "KuvSendtDato", "KuvSendtKl", "KuvertNr" };

        readonly string[] UNH = new string[] { "UNH+", "+", ":D:93A:ZZ:", "\'" };
        readonly string[] UNHNames = new string[] { "BrevNr.", "CONTRL", "VERSION" };

        readonly string[] UCI = new string[] { "UCI+", "+", ":14+", ":14+", "\'" };
        readonly string[] UCINames = new string[] { "OriginalKuvertNr", "OriginalModtLok", "OriginalAfsLok", "POSNEG" };

        readonly string[] UCM = new string[] { "UCM+", "+", ":D:93A:UN:", "+", "\'" };
        readonly string[] UCMNames = new string[] { "OriginalBrevNr", "MEDXXX", "VERSION", "POSNEG" };

        readonly string[] UNT = new string[] { "UNT+", "+", "\'" };
        readonly string[] UNTNames = new string[] { "AntSeg", "BrevNr" };

        readonly string[] UNZ = new string[] { "UNZ+", "+", "\'" };
        readonly string[] UNZNames = new string[] { "AntUNH", "KuvertNr" };

        readonly string[] FTXstart = new string[] { "FTX+", "+", "++" };
        readonly string[] FTXNames = new string[] { "TEXTNR", "FORMAT", "AfvisningsAarsag" };

        

        static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public MedComReceiptParser()
        {
		}
         
        public ReceiptRow Parse(string EDILine)
        {
            // Lines under three characters return null. Longer lines whose prefix is not in the
            // switch return an empty ReceiptRow, without even a SEGTYPE entry.
            if (EDILine.Length < 3)
            {
                return null;
            }
            ReceiptRow dict = new ReceiptRow();

            switch (EDILine.Substring(0, 3))
            {
                case "UNB":
                    dict = RegexParse(UNB, UNBNames, EDILine);
                    break;
                case "UNH":
                    dict = RegexParse(UNH, UNHNames, EDILine);
                    break;
                case "UCI":
                    dict = RegexParse(UCI, UCINames, EDILine);
                    break;
                case "UCM":
                    dict = RegexParse(UCM, UCMNames, EDILine);
                    break;
                case "UNT":
                    dict = RegexParse(UNT, UNTNames, EDILine);
                    break;
                case "UNZ":
                    dict = RegexParse(UNZ, UNZNames, EDILine);
                    break;
                case "FTX":
                    dict = RegexParseFreeText(EDILine);
                    break;
            }

            return dict;
        }

        private string ComposeRegEx(string[] predicates)
        {
            RegexBuilder builder = new RegexBuilder();
            // A variable is added only between two predicates, never after the last one, so the
            // pattern ends with the closing literal, such as the apostrophe.
            for (int i = 0; i < predicates.Length; i++)
            {
                builder.AddPredicate(predicates[i]);
                if (i + 1 < predicates.Length)
                {
                    builder.AddVariable();
                }
            }
            return builder.ToString();
        }

        private ReceiptRow RegexParseFreeText(string input)
        {
            ReceiptRow dict = new ReceiptRow();
            dict.Add("SEGTYPE", "FTX");

            // The FTX layout ends with the ++ literal, so the appended (.*) adds a third group
            // that holds everything after it up to the end of the line.
            Regex rx = new Regex(ComposeRegEx(FTXstart) + "(.*)");

            foreach (Match m in rx.Matches(input))
            {

                for (int i = 1; i < m.Groups.Count; i++)
                {
                    if (i == m.Groups.Count - 1) //The last group, need to split differently in case of //
                    {
                        // The text is split on colons, and each piece is trimmed and followed by a
                        // newline. For "a : b" the stored value is a, newline, b, newline.
                        string[] values = m.Groups[i].Value.Split(':');
                        string val = "";
                        foreach (string value in values)
                        {
                            val += value.Trim() + Environment.NewLine;
                        }

                        dict.Add(FTXNames[FTXNames.Length - 1], val);
                    }
                    else dict.Add(FTXNames[i - 1], m.Groups[i].Value);
                }
            }
            return dict;
        }

        private ReceiptRow RegexParse(string[] segments, string[] segmentNames, string input)
        {
            // Guards the pairing: the loop below maps group i to name i-1, so the names must match
            // the variables one for one.
            if (segmentNames.Length != (segments.Length - 1)) throw new ArgumentException("Length of segmentNames array is not correct. Should have been segments.Length - 1");

            string segmentType = segments[0].Substring(0, 3);

            ReceiptRow dict = new ReceiptRow();
            dict.Add("SEGTYPE", segmentType);

            Regex rx = new Regex(ComposeRegEx(segments));

            // A line that does not match gives a row holding only SEGTYPE. Several matches would
            // add the same keys again, which Hashtable.Add rejects with ArgumentException.
            MatchCollection matches = rx.Matches(input);

            try
            {
                foreach (Match m in matches)
                {

                    for (int i = 1; i < m.Groups.Count; i++)
                    {
                        dict.Add(segmentNames[i - 1], m.Groups[i].Value);
                    }
                }
            }
            catch (IndexOutOfRangeException)
            {
                log.Error("Found an unexpected number of results");
                throw;
            }

            return dict;
        }
    }

    class MedComTaskHelper
    {
        public MedComTaskHelper()
        {
		}
    }

    public class ReceiptRow : Hashtable
    {
        /// <summary>
        /// A missing key and a stored empty value both give an empty string.
        /// </summary>
        public string GetKeyValue(string key)
        {
            string val = "";

            if (ContainsKey(key))
            {
                val = this[key].ToString();
            }
            return val;
        }
    }

    /// <summary>
    /// A plain holder pairing a segment with a value; ToString gives both, separated by a comma and
    /// a space.
    /// </summary>
    class SegmentValuePair<S, V>
    {
        S segment;
        V value;

        public SegmentValuePair(S segment, V value)
        {
            this.segment = segment;
            this.value = value;
        }

        public SegmentValuePair()
        {
			
        }

        public S Segment
        {
            get
            {
                return segment;
            }
            set
            {
                segment = value;
            }
        }

        public V Value
        {
            get
            {
                return value;
            }
            set
            {
                this.value = value;
            }
        } 

        public override string ToString()
        {
            return segment + ", " + value;
        }
    }
}
