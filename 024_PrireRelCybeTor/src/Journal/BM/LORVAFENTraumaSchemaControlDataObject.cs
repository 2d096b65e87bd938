/*
 * Converts trauma-control results between a journal intervention result's sub-results and six
 * lists of grid cells, one list per result code. setFromResult empties the lists, sorts the
 * sub-results and routes each one, by its ResultType, through TransformResult into the matching
 * list; unknown codes are logged and skipped. addTraumaControlSKSCodes goes the other way: it
 * turns every cell back into a LocationStrSimple and passes its Result to addValue. It then sets a
 * flag that makes a further call throw until clearResults, run by setFromResult, or the public
 * setter resets it.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Trauma;


namespace PrireRel.CybeTor.Journal.BM
{
    public class LORVAFENTraumaSchemaControlDataObject : ResultItem
    {
        /// <summary>
        /// Each sub-result's ResultType is compared with these six codes in setFromResult, and the
        /// match picks the list that receives the cell. A result with any other code is not stored.
        /// </summary>
        public const string ELEM_CONTROL_TOOTH_STATUS = "TMTDIE001";
        public const string ELEM_CONTROL_PERCUSSION_SENSITIVITY = "TMTDIE002";
        public const string ELEM_CONTROL_ANCHYLOSIS_TONE = "TMTDIE003";
        public const string ELEM_CONTROL_RESOLUTION = "TMTDIE004";
        public const string ELEM_CONTROL_COLOUR = "TMTDIE005";
        public const string ELEM_CONTROL_SENSIBILITY = "TMTDIE006";

        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Each list holds the cells of one result code, in the order produced by the sorted
        /// sub-results. The setters replace the backing field, so clearResults and the save loops
        /// act on whichever list was assigned last.
        /// </summary>
        private List<LORVAFENTraumaGridCellInfo> toothStatus = new List<LORVAFENTraumaGridCellInfo>();
        private List<LORVAFENTraumaGridCellInfo> percussionSensitivity = new List<LORVAFENTraumaGridCellInfo>();
        private List<LORVAFENTraumaGridCellInfo> anchylosisTone = new List<LORVAFENTraumaGridCellInfo>();
        private List<LORVAFENTraumaGridCellInfo> resolution = new List<LORVAFENTraumaGridCellInfo>();
        private List<LORVAFENTraumaGridCellInfo> colour = new List<LORVAFENTraumaGridCellInfo>();
        private List<LORVAFENTraumaGridCellInfo> sensibility = new List<LORVAFENTraumaGridCellInfo>();

        /// <summary>
        /// Becomes true only at the end of a successful addTraumaControlSKSCodes call. clearResults
        /// resets it, and so does the public setter.
        /// </summary>
        private bool _dataPreparedForSave;


        public bool dataPreparedForSave { get => _dataPreparedForSave; set => _dataPreparedForSave = value; }
        public List<LORVAFENTraumaGridCellInfo> ToothStatus { get => toothStatus; set => toothStatus = value; }
        public List<LORVAFENTraumaGridCellInfo> PercussionSensitivity { get => percussionSensitivity; set => percussionSensitivity = value; }
        public List<LORVAFENTraumaGridCellInfo> AnchylosisTone { get => anchylosisTone; set => anchylosisTone = value; }
        public List<LORVAFENTraumaGridCellInfo> Resolution { get => resolution; set => resolution = value; }
        public List<LORVAFENTraumaGridCellInfo> Colour { get => colour; set => colour = value; }
        public List<LORVAFENTraumaGridCellInfo> Sensibility { get => sensibility; set => sensibility = value; }

        public LORVAFENTraumaSchemaControlDataObject() : base() { }


        public void setFromResult()
        {
            // Emptying the lists first means loading twice does not duplicate cells. It also
            // re-enables saving.
            clearResults();

            getIntValue("foo");


            var subResults = JournalInterventionResult.SubResults;

            InterventionResultSorter sorter = new InterventionResultSorter();
            // The sub-results are ordered with the sorter before they are read, so the cells
            // within each list follow that order.
            subResults.Sort(sorter);

            foreach (PrireRel.Journal.JournalInterventionResultObject result in subResults)
            {
                PrireRel.Journal.JournalInterventionResultObject jiro = result;
                // The wrapper gives TransformResult the string value and anatomy id of the result.
                LocationStrSimple lss = new LocationStrSimple(jiro);

                switch (jiro.ResultType)
                {
                    case ELEM_CONTROL_TOOTH_STATUS:
                        ToothStatus.Add(TransformResult(lss));
                        break;
                    case ELEM_CONTROL_PERCUSSION_SENSITIVITY:
                        PercussionSensitivity.Add(TransformResult(lss));
                        break;
                    case ELEM_CONTROL_ANCHYLOSIS_TONE:
                        AnchylosisTone.Add(TransformResult(lss));
                        break;
                    case ELEM_CONTROL_RESOLUTION:
                        Resolution.Add(TransformResult(lss));
                        break;
                    case ELEM_CONTROL_COLOUR:
                        Colour.Add(TransformResult(lss));
                        break;
                    case ELEM_CONTROL_SENSIBILITY:
                        Sensibility.Add(TransformResult(lss));
                        break;
                    default:
                        // An unrecognised code is logged and then dropped. The loop carries on
                        // with the next sub-result.
                        log.Warn("Trauma-control resultitem with SKS-Code '" + jiro.ResultType + "' could not be identified.");
                        break;
                }
            }
        }

        /// <summary>
        /// The row range is built from the result's own code, and the string value and anatomy id
        /// become the cell's content and position.
        /// </summary>
        private static LORVAFENTraumaGridCellInfo TransformResult(LocationStrSimple lss)
        {
            LORVAFENTraumaGridRowRange rr = new LORVAFENTraumaGridRowRange(lss.Result.ResultType);
            LORVAFENTraumaGridCellInfo tgci = new LORVAFENTraumaGridCellInfo(lss.StringValue, lss.AnatomiId, rr);

            return tgci;
        }


        /// <summary>
        /// Reverses the overload above by rebuilding a result from the row range's code, the cell
        /// value and the anatomy id. C# picks between the two overloads by the type of the
        /// argument.
        /// </summary>
        private  static LocationStrSimple TransformResult(LORVAFENTraumaGridCellInfo gci)
        {
            return new LocationStrSimple(gci.RowRange.RowResultSKSCode, gci.CellValue, gci.AnatomyId);
        }

        public void addTraumaControlSKSCodes()
        {
            // Guards against adding the same values twice to one schema.
            if (dataPreparedForSave)
                throw new NotSupportedException("The Schema results can only be saved one time per schema being filled. Resolution: Create new schema and save the values to the newly created schema.");

            // Values are added in a fixed list order, from tooth status through sensibility,
            // whatever order they were loaded in.
            foreach (LORVAFENTraumaGridCellInfo gci in ToothStatus)
                addValue(TransformResult(gci).Result);

            foreach (LORVAFENTraumaGridCellInfo gci in PercussionSensitivity)
                addValue(TransformResult(gci).Result);

            foreach (LORVAFENTraumaGridCellInfo gci in AnchylosisTone)
                addValue(TransformResult(gci).Result);

            foreach (LORVAFENTraumaGridCellInfo gci in Resolution)
                addValue(TransformResult(gci).Result);

            foreach (LORVAFENTraumaGridCellInfo gci in Colour)
                addValue(TransformResult(gci).Result);

            foreach (LORVAFENTraumaGridCellInfo gci in Sensibility)
                addValue(TransformResult(gci).Result);

            // This check runs only after the loops. When it throws, the flag stays false, so the
            // method can be called again.
            if (JournalInterventionResult == null)
                throw new NullReferenceException("Traumekontrollen er ikke udfyldt. Der skal indtastes data i traumekontrollen før traumeskemaet kan gemmes.");

            dataPreparedForSave = true;
        }

        private void clearResults()
        {
            // The lists are cleared in place through their fields rather than replaced.
            toothStatus.Clear();
            percussionSensitivity.Clear();
            anchylosisTone.Clear();
            resolution.Clear();
            colour.Clear();
            sensibility.Clear();

            _dataPreparedForSave = false;
        }
    }
}
