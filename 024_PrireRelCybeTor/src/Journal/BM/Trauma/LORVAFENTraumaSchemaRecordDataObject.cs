/*
 * Holds a trauma registration as sixteen lists of grid cells, one per result code TMTDIC001 to
 * TMTDIC016, and moves them between the journal result model and the grid. setFromResult empties
 * the lists, then walks the sorted sub-results of JournalInterventionResult and puts each into the
 * list its ResultType names, converting through LocationStrSimple. addTraumaRecordSKSCodes goes
 * the other way: it turns every cell back into a LocationStrSimple and hands its Result to
 * addValue, list by list in code order. The dataPreparedForSave flag links the two, since the save
 * path sets it and refuses a second run, and only clearResults (reached through setFromResult) or
 * a direct set puts it back to false.
 */
#region

using System;
using System.Collections.Generic;
using System.Reflection;
using log4net;
using PrireRel.Journal;

#endregion

namespace PrireRel.CybeTor.Journal.BM.Trauma
{
    /// <summary>
    /// Data object containing results from traumate registration, for database transactions.
    /// </summary>
    public class LORVAFENTraumaSchemaRecordDataObject : BM.Model.ResultItem
    {
        /// <summary>
        /// One logger shared by all instances, named after this class through the declaring type of
        /// the current method. setFromResult uses it to report codes it does not recognise.
        /// </summary>
        private static readonly ILog log =
            LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Read and written here only through RegistrationDate. clearResults sets it to
        /// DateTime.MinValue, and setFromResult does not load it from the journal result.
        /// </summary>
        private DateTime registrationDate;
        /// <summary>
        /// addTraumaRecordSKSCodes checks this at its start and sets it at its end, so the cells of
        /// one filled schema are added to the result at most once. clearResults resets it to false,
        /// and because it is public, outside code can also reset it directly.
        /// </summary>
        public bool dataPreparedForSave { get; set; } = false;

        public DateTime RegistrationDate
        {
            get => registrationDate;
            set => registrationDate = value;
        }

        //For SKS use
        public List<LORVAFENTraumaGridCellInfo> ToothStatus
        {
            // Like every list property below, this returns the backing list itself, so callers
            // edit the same list that the load and save paths read. A setter may swap in another
            // list, but it must not be null, because clearResults, setFromResult and
            // addTraumaRecordSKSCodes call into it without checks.
            get => toothStatus;
            set => toothStatus = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Concussion
        {
            get => concussion;
            set => concussion = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Subluxation
        {
            get => subluxation;
            set => subluxation = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Extrusion
        {
            get => extrusion;
            set => extrusion = value;
        }

        public List<LORVAFENTraumaGridCellInfo> LateralExtrusion
        {
            get => lateralExtrusion;
            set => lateralExtrusion = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Intrusion
        {
            get => intrusion;
            set => intrusion = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Exarticulation
        {
            get => exarticulation;
            set => exarticulation = value;
        }

        public List<LORVAFENTraumaGridCellInfo> CrownFracture
        {
            get => crownFracture;
            set => crownFracture = value;
        }

        public List<LORVAFENTraumaGridCellInfo> CrownRootFracture
        {
            get => crownRootFracture;
            set => crownRootFracture = value;
        }

        public List<LORVAFENTraumaGridCellInfo> RootFracture
        {
            get => rootFracture;
            set => rootFracture = value;
        }

        public List<LORVAFENTraumaGridCellInfo> RootFormation
        {
            get => rootFormation;
            set => rootFormation = value;
        }

        public List<LORVAFENTraumaGridCellInfo> PercussionSensibility
        {
            get => percussionSensibility;
            set => percussionSensibility = value;
        }

        public List<LORVAFENTraumaGridCellInfo> AnchylosisTone
        {
            get => anchylosisTone;
            set => anchylosisTone = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Resolution
        {
            get => resolution;
            set => resolution = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Colour
        {
            get => colour;
            set => colour = value;
        }

        public List<LORVAFENTraumaGridCellInfo> Sensibility
        {
            get => sensibility;
            set => sensibility = value;
        }

        /// <summary>
        /// Reverts the object back to its initial state, and deletes all SKSCode results
        /// </summary>
        public void setFromResult()
        {
            //Delete all previous results (thus initialize)
            clearResults();

            //clear data object and update it from old journalresult
            getIntValue("foo"); // Hack for at undgå double skemaer ved klik i eksisterende skema!

            // The sub-results are put in the order InterventionResultSorter defines before
            // dispatch. Each list therefore receives its cells in that order, and
            // addTraumaRecordSKSCodes later writes them back in the same order.
            var sorted = JournalInterventionResult.SubResults;
            sorted.Sort(new InterventionResultSorter());

            foreach (var sub in sorted)
            {
                var jr = sub;

                // Wraps the sub-result so its string value and anatomy id can be read as one
                // location cell. TransformResult then turns it into a grid cell whose row range
                // carries the result's code.
                var lss = new PrireRel.Journal.ArcheTypes.LocationStrSimple(jr);

                // Dispatch on the result code: for example, a sub-result with ResultType
                // "TMTDIC003" matches ELEM_RECORD_SUBLUXATION, and its cell is appended to
                // Subluxation. Each of the sixteen codes feeds exactly one list, and a second
                // sub-result with the same code is appended as well rather than replacing the
                // first.
                switch (jr.ResultType)
                {
                    case ELEM_RECORD_TOOTH_STATUS:
                        ToothStatus.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_CONCUSSION:
                        Concussion.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_SUBLUXATION:
                        Subluxation.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_EXTRUSION:
                        Extrusion.Add(TransformResult(lss));
                        break;
                    // Code TMTDIC005 is stored in the LateralExtrusion list.
                    case ELEM_RECORD_LATERAL_LUXATION:
                        LateralExtrusion.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_INTRUSION:
                        Intrusion.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_EXARTICULATION:
                        Exarticulation.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_CROWN_FRACTURE:
                        CrownFracture.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_CROWN_ROOT_FRACTURE:
                        CrownRootFracture.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_ROOT_FRACTURE:
                        RootFracture.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_ROOT_FORMATION:
                        RootFormation.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_PERCUSSION_SENSIBILITY:
                        PercussionSensibility.Add(TransformResult(lss));
                        break;
                    // Writes to the backing field rather than the AnchylosisTone property, which
                    // is the same list because the property reads and writes this field.
                    case ELEM_RECORD_ANCHYLOSIS_TONE:
                        anchylosisTone.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_RESOLUTION:
                        Resolution.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_COLOUR:
                        Colour.Add(TransformResult(lss));
                        break;
                    case ELEM_RECORD_SENSIBILITY:
                        Sensibility.Add(TransformResult(lss));
                        break;
                    // Any code outside TMTDIC001 to TMTDIC016 is logged as a warning and dropped.
                    // It lands in none of the lists and so is not written back by
                    // addTraumaRecordSKSCodes.
                    default:
                        log.Warn("Trauma-control resultitem with SKS-Code '" + jr.ResultType + "' could not be identified.");
                        break;
                }
            }
        }

        /// <summary>
        /// Converts journal to grid: the cell value is the location's string value, the anatomy id
        /// is copied across, and the row is a LORVAFENTraumaGridRowRange built from the underlying
        /// result's code.
        /// </summary>
        private static LORVAFENTraumaGridCellInfo TransformResult(PrireRel.Journal.ArcheTypes.LocationStrSimple lss)
        {
            return new LORVAFENTraumaGridCellInfo(lss.StringValue, lss.AnatomiId, new LORVAFENTraumaGridRowRange(lss.Result.ResultType));
        }

        /// <summary>
        /// Converts grid to journal, reversing the overload above: it builds a new
        /// LocationStrSimple from the row range's RowResultSKSCode, the cell value and the anatomy
        /// id. addTraumaRecordSKSCodes then takes its Result.
        /// </summary>
        private static PrireRel.Journal.ArcheTypes.LocationStrSimple TransformResult(LORVAFENTraumaGridCellInfo gci)
        {
            return new PrireRel.Journal.ArcheTypes.LocationStrSimple(gci.RowRange.RowResultSKSCode, gci.CellValue, gci.AnatomyId);
        }

        /// <summary>
        /// Adds all the various SKSCodes to the Schema object, thus preparing the object for save to database
        /// </summary>
        public void addTraumaRecordSKSCodes()
        {
            // Guards against a second save pass on the same filled schema. Calling setFromResult
            // first clears the flag and reloads the lists, after which this method can run again.
            if (dataPreparedForSave)
                throw new NotSupportedException("The Schema results can only be saved one time per schema being filled. " +
                    "Resolution: Create new schema and save the values to the newly created schema.");

            // The lists are written in the order TMTDIC001 to TMTDIC016, and each list in its own
            // order; an empty list adds nothing.
            foreach (var glci in ToothStatus)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Concussion)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Subluxation)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Extrusion)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in LateralExtrusion)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Intrusion)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Exarticulation)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in CrownFracture)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in CrownRootFracture)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in RootFracture)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in RootFormation)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in PercussionSensibility)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in AnchylosisTone)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Resolution)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Colour)
            {
                addValue(TransformResult(glci).Result);
            }
            foreach (var glci in Sensibility)
            {
                addValue(TransformResult(glci).Result);
            }

            // This check is reached only after every cell has gone through addValue. If
            // JournalInterventionResult is null here, the method throws and leaves
            // dataPreparedForSave false.
            if (JournalInterventionResult == null)
                throw new NullReferenceException("Traumeregistreringen er ikke udfyldt. " +
                    "Der skal indtastes data i traumeregistreringen før traumeskemaet kan gemmes.");

            // Marks the schema as prepared once, so a later call throws NotSupportedException
            // until clearResults runs.
            dataPreparedForSave = true;
        }

        /// <summary>
        /// Reset all result values.
        /// </summary>
        private void clearResults()
        {
            // Resets the date to DateTime.MinValue as its cleared value.
            registrationDate = DateTime.MinValue;

            // Clears the lists in place rather than replacing them, so any caller still holding a
            // list from a property getter sees it emptied too.
            toothStatus.Clear();
            concussion.Clear();
            subluxation.Clear();
            extrusion.Clear();
            lateralExtrusion.Clear();
            intrusion.Clear();
            exarticulation.Clear();
            crownFracture.Clear();
            crownRootFracture.Clear();
            rootFracture.Clear();
            rootFormation.Clear();
            percussionSensibility.Clear();
            anchylosisTone.Clear();
            resolution.Clear();
            colour.Clear();
            sensibility.Clear();

            // Resetting the flag lets addTraumaRecordSKSCodes run again on the freshly loaded
            // data.
            dataPreparedForSave = false;
        }

        #region Backing fields

        /// <summary>
        /// Each backing list starts empty and is labelled by the result code in its trailing
        /// comment. That code matches the constant below and the case in setFromResult that fills
        /// the list.
        /// </summary>
        private List<LORVAFENTraumaGridCellInfo> toothStatus = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC001
        private List<LORVAFENTraumaGridCellInfo> concussion = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC002
        private List<LORVAFENTraumaGridCellInfo> subluxation = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC003
        private List<LORVAFENTraumaGridCellInfo> extrusion = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC004
        private List<LORVAFENTraumaGridCellInfo> lateralExtrusion = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC005
        private List<LORVAFENTraumaGridCellInfo> intrusion = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC006
        private List<LORVAFENTraumaGridCellInfo> exarticulation = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC007
        private List<LORVAFENTraumaGridCellInfo> crownFracture = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC008
        private List<LORVAFENTraumaGridCellInfo> crownRootFracture = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC009
        private List<LORVAFENTraumaGridCellInfo> rootFracture = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC010
        private List<LORVAFENTraumaGridCellInfo> rootFormation = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC011
        private List<LORVAFENTraumaGridCellInfo> percussionSensibility = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC012
        private List<LORVAFENTraumaGridCellInfo> anchylosisTone = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC013
        private List<LORVAFENTraumaGridCellInfo> resolution = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC014
        private List<LORVAFENTraumaGridCellInfo> colour = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC015
        private List<LORVAFENTraumaGridCellInfo> sensibility = new List<LORVAFENTraumaGridCellInfo>(); //TMTDIC016

        #endregion

        /// <summary>
        /// These result codes serve as switch labels in setFromResult, so they must stay
        /// compile-time constants and each value must stay distinct, or the switch will not
        /// compile.
        /// </summary>
        public const string ELEM_RECORD_TOOTH_STATUS = "TMTDIC001";

        public const string ELEM_RECORD_CONCUSSION = "TMTDIC002";

        public const string
            ELEM_RECORD_SUBLUXATION = "TMTDIC003";

        public const string
            ELEM_RECORD_EXTRUSION =
                "TMTDIC004";

        public const string ELEM_RECORD_LATERAL_LUXATION = "TMTDIC005";
        public const string ELEM_RECORD_INTRUSION = "TMTDIC006";
        public const string ELEM_RECORD_EXARTICULATION = "TMTDIC007";
        public const string ELEM_RECORD_CROWN_FRACTURE = "TMTDIC008";
        public const string ELEM_RECORD_CROWN_ROOT_FRACTURE = "TMTDIC009";
        public const string ELEM_RECORD_ROOT_FRACTURE = "TMTDIC010";
        public const string ELEM_RECORD_ROOT_FORMATION = "TMTDIC011";
        public const string ELEM_RECORD_PERCUSSION_SENSIBILITY = "TMTDIC012";
        public const string ELEM_RECORD_ANCHYLOSIS_TONE = "TMTDIC013";
        public const string ELEM_RECORD_RESOLUTION = "TMTDIC014";
        public const string ELEM_RECORD_COLOUR = "TMTDIC015";
        /// <summary>
        /// TMTDIC016 is the last code. A new code needs its own constant, a backing list with a
        /// property, a case in setFromResult, a loop in addTraumaRecordSKSCodes and a Clear call in
        /// clearResults.
        /// </summary>
        public const string ELEM_RECORD_SENSIBILITY = "TMTDIC016";
    }
}
