/*
 * Defines the allowed values for each row of the trauma data input grid and checks cell input
 * against them. The LORVAFENTraumaGridRowRange constructor takes a row result code and fills
 * EventSpace with LORVAFENTraumaGridRowInstance entries. Each entry pairs an accepted cell value
 * with an optional SKS code, a description and an optional list of tooth fragments. IsValid walks
 * these entries, asks each one through IsValidValueForTooth whether it applies to the selected
 * tooth, and then compares the cell value. LORVAFENTraumaGridCellInfo reads the same EventSpace to
 * look up codes.
 */
using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.BM.Trauma
{
    /// <summary>
    /// One accepted value for a grid row. SksCode is null for the empty default entries and for all
    /// entries of rows 1 and 11 to 16.
    /// </summary>
    public class LORVAFENTraumaGridRowInstance
    {
        private string sksCode;
        public string SksCode
        {
            get { return sksCode; }
            set { sksCode = value; }
        }

        private string validValue;
        public string ValidValue
        {
            get { return validValue; }
            set { validValue = value; }
        }

        private string valueDescription;
        public string ValueDescription
        {
            get { return valueDescription; }
            set { valueDescription = value; }
        }

        /// <summary>
        /// The tooth fragments this value is limited to; null means it applies to any tooth. In
        /// this file, only the value "0" of the Tandstatus row sets it.
        /// </summary>
        readonly string[] availableTooths;

        public LORVAFENTraumaGridRowInstance(string validValue, string sksCode, string valueDescription, string[] availableTooths = null)
        {
            this.sksCode = sksCode;
            this.validValue = validValue;
            this.valueDescription = valueDescription;
            this.availableTooths = availableTooths;
        }

        /// <summary>
        /// Validate that the specfied tooth is valid for this intrusion value
        /// </summary>
        /// <param name="tooth">The tooth to validate</param>
        /// <returns>True when the intrusion value is valid for the specfied tooth</returns>
        public bool IsValidValueForTooth(string tooth)
        {
            // A missing restriction list and an unselected tooth both count as a match, so with no
            // tooth chosen every entry stays eligible in IsValid.
            if (availableTooths == null || string.IsNullOrEmpty(tooth)) return true;
            foreach (string availableTooth in availableTooths)
            {
                // This is a substring test, not equality. With the fragments "5" down to "1",
                // tooth "52" matches on "5", while "76" contains none of them and the loop ends in
                // false. An empty array also gives false for any non-empty tooth.
                if (tooth.Contains(availableTooth)) return true;
            }
            return false;
        }
    }



    /// <summary>
    /// One row of the grid. The constructor fixes the row number, name and value list from the
    /// result code, and IsValid and LORVAFENTraumaGridCellInfo.DiagnoseSKSCode read that list.
    /// </summary>
    public class LORVAFENTraumaGridRowRange
    {

        /// <summary>
        /// Entries stay in the order the constructor adds them, and lookups stop at the first
        /// match, so order decides which entry wins. The getter returns this same list object, so
        /// callers can change it.
        /// </summary>
        private List<LORVAFENTraumaGridRowInstance> eventSpace;
        public List<LORVAFENTraumaGridRowInstance> EventSpace
        {
            get { return eventSpace; }
        }

        private int rowNumber;
        public int RowNumber
        {
            get { return rowNumber; }
        }

        private string rowName;
        public string RowName
        {
            get { return rowName; }
        }

        private string rowResultSKSCode;
        public string RowResultSKSCode
        {
            get { return rowResultSKSCode; }
        }

        /// <summary>
        /// Create a specialized columne in the Trauma data input grid.
        /// </summary>
        /// <param name="rowResultSKSCode">The intended row to represent</param>
        public LORVAFENTraumaGridRowRange(string rowResultSKSCode)
        {
            // Created before the switch, so an unrecognised code still leaves an empty, non-null
            // list.
            eventSpace = new List<LORVAFENTraumaGridRowInstance>();
            this.rowResultSKSCode = rowResultSKSCode;
            // Each case sets the row number and name, adds its entries and returns. Several rows
            // are reached from both a TMTDIC code and a TMTDIE code, and the two codes build
            // identical rows.
            switch (rowResultSKSCode)
            {
                //Tandstatus (Et tomt rum skal være en del af alle rækker (default/ingen trauma regisrerede))
                case "TMTDIC001":
                case "TMTDIE001":
                    rowNumber = 1;
                    rowName = "Tandstatus";
                    // An empty-string entry comes first in every row except Sensibilitet, so a
                    // blank cell passes IsValid on the first iteration.
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "Ingen registrerede traumer på tanden", null));
                    // This is the only entry with a tooth restriction, so IsValid rejects "0" for
                    // a tooth whose string contains none of the listed fragments.
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("0", null, "Traume på primær tand", new string[] { "5", "4", "3", "2", "1" }));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("1", null, "Traume på permanent tand", null));
                    return;

                //Concussion
                case "TMTDIC002":
                    rowNumber = 2;
                    rowName = "Concussion";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", "DT148G", "Concussion", null));
                    return;

                //Subluxation
                case "TMTDIC003":
                    rowNumber = 3;
                    rowName = "Subluxation";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", "DT148H", "Subluxation", null));
                    return;

                //Ekstrusion
                case "TMTDIC004":
                    rowNumber = 4;
                    rowName = "Ekstrusion";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", "DT148J", "Ekstrusion", null));
                    return;

                //Lateral luxation
                case "TMTDIC005":
                    rowNumber = 5;
                    rowName = "Lateral luxation";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", "DT148K", "Lateral luxation", null));
                    return;

                //Intrusion
                case "TMTDIC006":
                    rowNumber = 6;
                    rowName = "Intrusion";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", "DT148I", "Intrusion", null));
                    return;

                //Exartikulation
                case "TMTDIC007":
                    rowNumber = 7;
                    rowName = "Exartikulation";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", "DT148L", "Exartikulation", null));
                    return;

                //kronefraktur
                case "TMTDIC008":
                    rowNumber = 8;
                    rowName = "Kronefraktur";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("1", "DT148U", "Infraktion", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("2", "DT148V", "Emaljefraktur", null));
                    // Values 3 and 4 share DT148B, so the SKS code alone does not tell them apart;
                    // DiagnoseSKSCode still finds each one by its own cell value.
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("3", "DT148B", "Superficiel emaljedentin fraktur", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("4", "DT148B", "Profund emaljedentin fraktur", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("5", "DT148C", "Kompliceret kronefraktur", null));
                    return;


                //krone til rodfraktur
                case "TMTDIC009":
                    rowNumber = 9;
                    rowName = "Krone-rodfraktur";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("1", "DT148D", "Ukompliceret krone-rodfraktur", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("2", "DT148E", "Kompliceret krone-rodfraktur", null));
                    return;

                //Rodfraktur
                case "TMTDIC010":
                    rowNumber = 10;
                    rowName = "Rodfraktur";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    // All three values map to DT148F; only the cell value keeps them apart.
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("1", "DT148F", "Apicale 1/3", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("2", "DT148F", "Midterste 1/3", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("3", "DT148F", "Coronale 1/3", null));
                    return;

                //Roddannelse
                case "TMTDIC011":
                    rowNumber = 11;
                    rowName = "Roddannelse";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    // None of the values in this row or the rows after it carries an SKS code, so
                    // DiagnoseSKSCode returns null for them.
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("1", null, "1/4 rod", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("2", null, "1/2 rod", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("3", null, "3/4 rod", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("4", null, "1/1 rod, rodåben", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("5", null, "Rodlukket", null));
                    return;

                //Perkussionsømhed
                case "TMTDIC012":
                case "TMTDIE002":
                    rowNumber = 12;
                    rowName = "Perkussionsømhed";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", null, "Perkussionsømhed: Ja", null));
                    return;

                //Ankylosetone
                case "TMTDIC013":
                case "TMTDIE003":
                    rowNumber = 13;
                    rowName = "Ankylosetone";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("x", null, "Ankylosetone: Ja", null));
                    return;

                //Resolution
                case "TMTDIC014":
                case "TMTDIE004":
                    rowNumber = 14;
                    rowName = "Resolution";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("1", null, "Løs af 1. grad (<1 mm i horisontal retning)", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("2", null, "Løs af 2. grad (>1 mm i horisontal retning)", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("3", null, "Løs af 3. grad (også bevægelig i vertikal retning)", null));
                    return;

                //Tandfarve
                case "TMTDIC015":
                case "TMTDIE005":
                    rowNumber = 15;
                    rowName = "Farve";
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("", null, "i/a", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("n", null, "Normal", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("gu", null, "Gul", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("r", null, "Rød", null));
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("gr", null, "Grå", null));
                    return;

                //tandsensibilitet
                case "TMTDIC016":
                case "TMTDIE006":
                    rowNumber = 16;
                    rowName = "Sensibilitet";
                    // This wildcard is the row's only entry, so IsValid accepts any cell value
                    // here. DiagnoseSKSCode uses equality and the entry has no code, so it returns
                    // null for this row whatever the value.
                    eventSpace.Add(new LORVAFENTraumaGridRowInstance("*", null, "Sensibilitet kan måles på forskellige skalaer, og har derfor ingen fast definition af udfaldsrum.", null));
                    return;

                // An unknown code leaves the list empty, RowNumber at 0 and RowName null, while
                // RowResultSKSCode still holds the code; IsValid then accepts every value.
                default:
                    break;
            }
        }

        /// <summary>
        /// Validate the combination of a value and a tooth. When a tooth is missing, only the value is validated.
        /// </summary>
        /// <param name="cellValue">The value in the cell to be input</param>
        /// <param name="tooth">The tooth selected for input, null/empty if no tooth is currently selected</param>
        /// <returns>True when valid</returns>
        public bool IsValid(string cellValue, string tooth)
        {
            // This happens only for a code the constructor did not recognise, since every known
            // code adds at least one entry.
            if (eventSpace.Count == 0) return true; //empty is always valid

            foreach (LORVAFENTraumaGridRowInstance statusEntry in eventSpace)
            {

                // An entry restricted to other teeth is skipped instead of failing the whole
                // check, so a later unrestricted entry can still accept the value.
                if (statusEntry.IsValidValueForTooth(tooth))
                {
                    // Any one of the three tests accepts the value. Because the last test is a
                    // substring check, partial input passes: in the Farve row, "g" is accepted
                    // because "gu" contains it. In the Tandstatus row with tooth "76", "0" fails,
                    // because the only entry containing "0" is skipped for that tooth. A null
                    // cellValue reaches string.Contains, which throws ArgumentNullException,
                    // unless a wildcard entry matched first.
                    if (
                        cellValue == statusEntry.ValidValue ||  //value to input is equal to the valid value
                        statusEntry.ValidValue == "*" ||        //joker tegn/alle værdier er OK tegn ' * '
                        statusEntry.ValidValue.Contains(cellValue)  //supports multiselect cells (kan man ikke lige det)
                        )
                    {
                        return true;
                    }
                }
            }
            // Reached when no eligible entry matched, including the case where every entry was
            // skipped for the tooth.
            return false;
        }

    }
}
