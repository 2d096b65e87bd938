/*
 * Holds one filled SCOR schema and moves it between typed fields and the flat result values of the
 * inherited ResultItem. Per-tooth findings are kept in ArrayLists of anatomy ids, yes/no findings
 * in bools and free text in strings. Each of these fields is tied to one fixed ResultType code.
 * prepareForSave turns every field into LocationBinarySimple, BinarySimple or StrSimple results
 * and hands them to addValue, and it may run only once per object. setFromResult goes the other
 * way: it resets the fields, sorts the stored sub-results and routes each one by its ResultType
 * code back into the matching field. Both directions use the same code constants, so a code
 * changed in one place breaks the round trip.
 */
using System;
using System.Collections.Generic;
using System.Collections;

using PrireRel.Journal;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.CybeTor.Journal.BM.SCOR
{
    /// <summary>
    /// holds data for schema,, SCOR
    /// </summary>
    public class SCORSchemaDataObject : ResultItem
    {
        /// <summary>
        /// Each constant is the ResultType code under which one field is written by prepareForSave
        /// and matched by setFromResult. The codes must stay distinct, because setFromResult tests
        /// every code with its own if and two fields sharing a code would both take the same
        /// result. A code changed after data was saved would leave those stored results unread.
        /// </summary>
        private const string ELEM_TOOTH_PRESENT = "TMTDEA001";
        private const string ELEM_TOOTH_FALLENOUT = "TMTDEA002";
        private const string ELEM_TOOTH_SCOR_CODE_0 = "TMTDEA003";
        private const string ELEM_TOOTH_SCOR_CODE_1 = "TMTDEA004";
        private const string ELEM_TOOTH_SCOR_CODE_2 = "TMTDEA005";
        private const string ELEM_TOOTH_SCOR_CODE_3 = "TMTDEA006";
        private const string ELEM_TOOTH_SCOR_CODE_4 = "TMTDEA007";
        private const string ELEM_TOOTH_SCOR_CODE_5 = "TMTDEA008";
        private const string ELEM_TOOTH_SCOR_CODE_6 = "TMTDEA009";
        private const string ELEM_TOOTH_SCOR_CODE_7 = "TMTDEA010";
        private const string ELEM_TOOTH_SCOR_CODE_8 = "TMTDEA011";
        private const string ELEM_TOOTH_SCOR_CODE_9 = "TMTDEA012";
        private const string ELEM_TOOTH_GINGIVITIS = "TMTDEA013";
        private const string ELEM_TOOTH_MARGINALIS = "TMTDEA014";
        private const string ELEM_ERUPTION_ANOMALY = "TMTDEA015";
        private const string ELEM_ROTATION = "TMTDEA016";
        private const string ELEM_KIPNING = "TMTDEA017";
        private const string ELEM_INVERTED = "TMTDEA018";
        private const string ELEM_EXTREME_MAXIBULAR_OVERBITE = "TMTDEA019";
        private const string ELEM_MANDIBULAR_OVERBITE = "TMTDEA020";
        private const string ELEM_DEEP_BITE = "TMTDEA021";
        private const string ELEM_OPEN_BITE = "TMTDEA022";
        private const string ELEM_DISTAL_OCCLUSION = "TMTDEA023";
        private const string ELEM_MESSIAL_OCCLUSION = "TMTDEA024";
        private const string ELEM_CROSSBITE = "TMTDEA025";
        private const string ELEM_SCISSORBITE = "TMTDEA026";
        private const string ELEM_MIDDLE_LINE_DISPLACEMENT = "TMTDEA027";
        private const string ELEM_FORCEFULLY_DISPLACEMENT = "TMTDEA028";
        private const string ELEM_EXTREME_SPACE_PROBLEMS_UPPERJAW = "TMTDEA029";
        private const string ELEM_EXTREME_SPACE_PROBLEMS_LOWERJAW = "TMTDEA030";
        private const string ELEM_EXTREME_SPACE_SURPLUS_UPPERJAW = "TMTDEA031";
        private const string ELEM_EXTREME_SPACE_SURPLUS_LOWERJAW = "TMTDEA032";
        private const string ELEM_ORALE_HABBITS = "TMTDEA033";
        private const string ELEM_DIASTEMA_MEDIALE = "TMTDEA034";
        private const string ELEM_HYPODONTIA = "TMTDEA035";
        private const string ELEM_OLIGODONTIA = "TMTDEA036";
        private const string ELEM_OR_NECESSARY = "TMTDEA037";
        private const string ELEM_VARIABLE = "TMTDEA038";
        private const string ELEM_DISP_CODE = "TMTDEA039";
        private const string ELEM_STATISTICS = "TMTDEA040";
        /// <summary>
        /// The D code is numbered after the statistics code, but prepareForSave and setFromResult
        /// both handle it together with the numbered per-tooth codes.
        /// </summary>
        private const string ELEM_TOOTH_SCOR_CODE_D = "TMTDEA041";

        // Used to prohibit that someone uses the object to save more than once.
        private bool dataPreparedForSave = false;

        #region fields

        /// <summary>
        /// Each per-tooth list holds anatomy ids, one per location where that finding applies.
        /// prepareForSave reads every element as an int, so each entry must be a boxed int; an
        /// entry of another type, or a null entry, throws while unboxing. An empty list writes
        /// nothing, and a repeated id writes the same location twice.
        /// </summary>
        private ArrayList toothPresent = new ArrayList();
        private ArrayList toothFallenout = new ArrayList();
        private ArrayList scorCode0 = new ArrayList();
        private ArrayList scorCode1 = new ArrayList();
        private ArrayList scorCode2 = new ArrayList();
        private ArrayList scorCode3 = new ArrayList();
        private ArrayList scorCode4 = new ArrayList();
        private ArrayList scorCode5 = new ArrayList();
        private ArrayList scorCode6 = new ArrayList();
        private ArrayList scorCode7 = new ArrayList();
        private ArrayList scorCode8 = new ArrayList();
        private ArrayList scorCode9 = new ArrayList();
        private ArrayList scorCodeD = new ArrayList();
        private ArrayList gingivitis = new ArrayList();
        private ArrayList marginalis = new ArrayList();
        /// <summary>
        /// Yes/no findings default to false. Unlike the lists, every flag is always written by
        /// prepareForSave, so a false value is saved as an explicit result instead of being left
        /// out.
        /// </summary>
        private bool eruptionAnomaly = false;
        private bool kipning = false;
        private bool rotation = false;
        private bool inverted = false;
        private bool extremeMaxibularOverbite = false;
        private bool mandibularOverbite = false;
        private bool deepBite = false;
        private bool openBite = false;
        private bool distalOcclusion = false;
        private bool messialOcclusion = false;
        private bool crossBite = false;
        private bool scissorBite = false;
        private bool middleLineDisplacement = false;
        private bool forcefullyDisplayment = false;
        private bool extremeSpaceProblemsUpperjaw = false;
        private bool extremeSpaceProblemsLowerjaw = false;
        private bool extremeSpaceSurplusUpperjaw = false;
        private bool extremeSpaceSurplusLowerjaw = false;
        private bool oralHabbits = false;
        private bool diastemaMediale = false;
        private bool hypodontia = false;
        private bool oligodontia = false;
        /// <summary>
        /// Free-text fields start as null and are passed to StrSimple as they stand, null included.
        /// </summary>
        private string orNecessary;
        private string variable;
        private string dispCode;
        private string statistics;

        #endregion

        #region getter/setters

        /// <summary>
        /// This setter and the other list setters replace the reference rather than copying the
        /// list, so a list assigned here is shared with the caller. ClearSCORSchemaDataObject
        /// empties it in place and setFromResult appends to it. Assigning null makes both
        /// prepareForSave and the clear step throw when they reach this list.
        /// </summary>
        public ArrayList ToothPresent
        {
            get { return toothPresent; }
            set { toothPresent = value; }
        }
        
        public ArrayList ToothFallenout
        {
            get { return toothFallenout; }
            set { toothFallenout = value; }
        }

        public ArrayList ScorCode0
        {
            get { return scorCode0; }
            set { scorCode0 = value; }
        }

        public ArrayList ScorCode1
        {
            get { return scorCode1; }
            set { scorCode1 = value; }
        }

        public ArrayList ScorCode2
        {
            get { return scorCode2; }
            set { scorCode2 = value; }
        }

        public ArrayList ScorCode3
        {
            get { return scorCode3; }
            set { scorCode3 = value; }
        }

        public ArrayList ScorCode4
        {
            get { return scorCode4; }
            set { scorCode4 = value; }
        }

        public ArrayList ScorCode5
        {
            get { return scorCode5; }
            set { scorCode5 = value; }
        }

        public ArrayList ScorCode6
        {
            get { return scorCode6; }
            set { scorCode6 = value; }
        }

        public ArrayList ScorCode7
        {
            get { return scorCode7; }
            set { scorCode7 = value; }
        }

        public ArrayList ScorCode8
        {
            get { return scorCode8; }
            set { scorCode8 = value; }
        }

        public ArrayList ScorCode9
        {
            get { return scorCode9; }
            set { scorCode9 = value; }
        }

        /// <summary>
        /// ScorCodeD follows the same rules as the numbered lists. It is written right after
        /// ScorCode9 and restored from ELEM_TOOTH_SCOR_CODE_D.
        /// </summary>
        public ArrayList ScorCodeD
        {
            get { return scorCodeD; }
            set { scorCodeD = value; }
        }

        public ArrayList Gingivitis
        {
            get { return gingivitis; }
            set { gingivitis = value; }
        }

        public ArrayList Marginalis
        {
            get { return marginalis; }
            set { marginalis = value; }
        }

        /// <summary>
        /// The flag properties are plain pass-throughs. setFromResult writes them through these
        /// setters and prepareForSave reads them through the getters, so any logic added here runs
        /// in both directions.
        /// </summary>
        public bool EruptionAnomaly
        {
            get { return eruptionAnomaly; }
            set { eruptionAnomaly = value; }
        }

        public bool Kipning
        {
            get { return kipning; }
            set { kipning = value; }
        }

        public bool Rotation
        {
            get { return rotation; }
            set { rotation = value; }
        }
     
        public bool Inverted
        {
            get { return inverted; }
            set { inverted = value; }
        }

        public bool ExtremeMaxibularOverbite
        {
            get { return extremeMaxibularOverbite; }
            set { extremeMaxibularOverbite = value; }
        }

        public bool MandibularOverbite
        {
            get { return mandibularOverbite; }
            set { mandibularOverbite = value; }
        }

        public bool DeepBite
        {
            get { return deepBite; }
            set { deepBite = value; }
        }

        public bool OpenBite
        {
            get { return openBite; }
            set { openBite = value; }
        }

        public bool DistalOcclusion
        {
            get { return distalOcclusion; }
            set { distalOcclusion = value; }
        }

        public bool MessialOcclusion
        {
            get { return messialOcclusion; }
            set { messialOcclusion = value; }
        }

        public bool CrossBite
        {
            get { return crossBite; }
            set { crossBite = value; }
        }

        public bool ScissorBite
        {
            get { return scissorBite; }
            set { scissorBite = value; }
        }

        public bool MiddleLineDisplacement
        {
            get { return middleLineDisplacement; }
            set { middleLineDisplacement = value; }
        }

        public bool ForcefullyDisplayment
        {
            get { return forcefullyDisplayment; }
            set { forcefullyDisplayment = value; }
        }

        public bool ExtremeSpaceProblemsUpperjaw
        {
            get { return extremeSpaceProblemsUpperjaw; }
            set { extremeSpaceProblemsUpperjaw = value; }
        }

        public bool ExtremeSpaceProblemsLowerjaw
        {
            get { return extremeSpaceProblemsLowerjaw; }
            set { extremeSpaceProblemsLowerjaw = value; }
        }

        public bool ExtremeSpaceSurplusUpperjaw
        {
            get { return extremeSpaceSurplusUpperjaw; }
            set { extremeSpaceSurplusUpperjaw = value; }
        }

        public bool ExtremeSpaceSurplusLowerjaw
        {
            get { return extremeSpaceSurplusLowerjaw; }
            set { extremeSpaceSurplusLowerjaw = value; }
        }

        public bool OralHabbits
        {
            get { return oralHabbits; }
            set { oralHabbits = value; }
        }

        public bool DiastemaMediale
        {
            get { return diastemaMediale; }
            set { diastemaMediale = value; }
        }

        public bool Hypodontia
        {
            get { return hypodontia; }
            set { hypodontia = value; }
        }

        public bool Oligodontia
        {
            get { return oligodontia; }
            set { oligodontia = value; }
        }
        
        /// <summary>
        /// Like the flags, the four text properties are read by prepareForSave and written by
        /// setFromResult and the clear step, and they accept null.
        /// </summary>
        public string OrNecessary
        {
            get { return orNecessary; }
            set { orNecessary = value; }
        }

        public string Variable
        {
            get { return variable; }
            set { variable = value; }
        }

        public string DispCode
        {
            get { return dispCode; }
            set { dispCode = value; }
        }

        public string Statistics
        {
            get { return statistics; }
            set { statistics = value; }
        }

        #endregion


        /// <summary>
        /// The data of the SCOR-schema are pre-processed into result values for saving.
        /// Only 1 time can this be done!
        /// </summary>
        public void prepareForSave() {
            // Check that this has not been done earlier.
            if (dataPreparedForSave)
                throw new NotSupportedException("The SCOR-Schema results can only be saved one time per schema being filled. " +
                    "Resolution: Create new schema and save the values to the newly created schema.");
            
            // Each id becomes one LocationBinarySimple with the value true under the list's code,
            // and its Result goes to addValue. The foreach casts each element to int. Example:
            // ToothPresent holding 11 and 21 adds two results tagged ELEM_TOOTH_PRESENT, one for
            // location 11 and one for location 21.
            foreach (int i in ToothPresent)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_PRESENT, true, i).Result);
            foreach (int i in ToothFallenout)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_FALLENOUT, true, i).Result);
            foreach (int i in ScorCode0)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_0, true, i).Result);
            foreach (int i in ScorCode1)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_1, true, i).Result);
            foreach (int i in ScorCode2)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_2, true, i).Result);
            foreach (int i in ScorCode3)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_3, true, i).Result);
            foreach (int i in ScorCode4)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_4, true, i).Result);
            foreach (int i in ScorCode5)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_5, true, i).Result);
            foreach (int i in ScorCode6)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_6, true, i).Result);
            foreach (int i in ScorCode7)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_7, true, i).Result);
            foreach (int i in ScorCode8)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_8, true, i).Result);
            foreach (int i in ScorCode9)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_9, true, i).Result);
            // ScorCodeD is written here, between ScorCode9 and the gum findings, rather than in
            // the order of its constant's number.
            foreach (int i in ScorCodeD)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_D, true, i).Result);
            // Gingivitis and Marginalis close the per-tooth block with the same pattern: one true
            // location result per stored id.
            foreach (int i in Gingivitis)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_GINGIVITIS, true, i).Result);
            foreach (int i in Marginalis)
                this.addValue(new LocationBinarySimple(ELEM_TOOTH_MARGINALIS, true, i).Result);
   
            // Technically not right (because bool is not null) so additional knowledge is needed beforehand!
            this.addValue(new BinarySimple(ELEM_ERUPTION_ANOMALY, EruptionAnomaly).Result); // Since bool is not-null, then it will never be null...
            // Every flag adds exactly one result whatever its value, so even a schema with no
            // findings contributes 22 BinarySimple results.
            this.addValue(new BinarySimple(ELEM_ROTATION, Rotation).Result); 
            // Rotation is added before Kipning, although their constants are numbered the other
            // way round. The order of the addValue calls follows these lines, not the code
            // numbers.
            this.addValue(new BinarySimple(ELEM_KIPNING, Kipning).Result);
            this.addValue(new BinarySimple(ELEM_INVERTED, Inverted).Result);
            this.addValue(new BinarySimple(ELEM_EXTREME_MAXIBULAR_OVERBITE, ExtremeMaxibularOverbite).Result);
            this.addValue(new BinarySimple(ELEM_MANDIBULAR_OVERBITE, MandibularOverbite).Result);
            this.addValue(new BinarySimple(ELEM_DEEP_BITE, DeepBite).Result);
            this.addValue(new BinarySimple(ELEM_OPEN_BITE, OpenBite).Result);
            this.addValue(new BinarySimple(ELEM_DISTAL_OCCLUSION, DistalOcclusion).Result);
            this.addValue(new BinarySimple(ELEM_MESSIAL_OCCLUSION, MessialOcclusion).Result);
            this.addValue(new BinarySimple(ELEM_CROSSBITE, CrossBite).Result);
            this.addValue(new BinarySimple(ELEM_SCISSORBITE, ScissorBite).Result);
            this.addValue(new BinarySimple(ELEM_MIDDLE_LINE_DISPLACEMENT, MiddleLineDisplacement).Result);
            this.addValue(new BinarySimple(ELEM_FORCEFULLY_DISPLACEMENT, ForcefullyDisplayment).Result);
            this.addValue(new BinarySimple(ELEM_EXTREME_SPACE_PROBLEMS_UPPERJAW, ExtremeSpaceProblemsUpperjaw).Result);
            this.addValue(new BinarySimple(ELEM_EXTREME_SPACE_PROBLEMS_LOWERJAW, ExtremeSpaceProblemsLowerjaw).Result);
            this.addValue(new BinarySimple(ELEM_EXTREME_SPACE_SURPLUS_UPPERJAW, ExtremeSpaceSurplusUpperjaw).Result);
            this.addValue(new BinarySimple(ELEM_EXTREME_SPACE_SURPLUS_LOWERJAW, ExtremeSpaceSurplusLowerjaw).Result);
            this.addValue(new BinarySimple(ELEM_ORALE_HABBITS, OralHabbits).Result);
            this.addValue(new BinarySimple(ELEM_DIASTEMA_MEDIALE, DiastemaMediale).Result);
            this.addValue(new BinarySimple(ELEM_HYPODONTIA, Hypodontia).Result);
            this.addValue(new BinarySimple(ELEM_OLIGODONTIA, Oligodontia).Result);

            // Technically not right (because string accept null at all times) so additional knowledge is needed beforehand!
            this.addValue(new StrSimple(ELEM_OR_NECESSARY, OrNecessary).Result);
            // Each of the four text fields adds one result even when it is null. What StrSimple
            // produces for a null value is decided there, not here.
            this.addValue(new StrSimple(ELEM_VARIABLE, Variable).Result);
            this.addValue(new StrSimple(ELEM_DISP_CODE, DispCode).Result);
            this.addValue(new StrSimple(ELEM_STATISTICS, Statistics).Result);      

            // The flag is set only after every addValue above has returned. If a cast or a
            // constructor throws partway, the flag stays false and the results added before the
            // throw remain.
            dataPreparedForSave = true;
        }

        /// <summary>
        /// Resets every field to its starting state before setFromResult refills them. Lists are
        /// emptied in place and the list objects themselves are kept; flags go to false and text
        /// goes to null. Without this step, a second load would append ids to lists that still hold
        /// the first load's ids. dataPreparedForSave is not touched.
        /// </summary>
        private void ClearSCORSchemaDataObject() {
            // Array-types
            ToothPresent.Clear();

            ToothFallenout.Clear();

            ScorCode0.Clear();

            ScorCode1.Clear();

            ScorCode2.Clear();

            ScorCode3.Clear();

            ScorCode4.Clear();

            ScorCode5.Clear();

            ScorCode6.Clear();

            ScorCode7.Clear();

            ScorCode8.Clear();

            ScorCode9.Clear();

            ScorCodeD.Clear();

            Gingivitis.Clear();

            Marginalis.Clear();

            // Binary-types
            EruptionAnomaly = false;

            // Kipning and Rotation are reset in the same swapped order as in prepareForSave. Order
            // has no effect here, because each line only assigns a constant.
            Kipning = false;

            Rotation = false;
     
            Inverted = false;

            ExtremeMaxibularOverbite = false;

            MandibularOverbite = false;

            DeepBite = false;

            OpenBite = false;

            DistalOcclusion = false;

            MessialOcclusion = false;

            CrossBite = false;

            ScissorBite = false;

            MiddleLineDisplacement = false;

            ForcefullyDisplayment = false;

            ExtremeSpaceProblemsUpperjaw = false;

            ExtremeSpaceProblemsLowerjaw = false;

            ExtremeSpaceSurplusUpperjaw = false;

            ExtremeSpaceSurplusLowerjaw = false;

            OralHabbits = false;

            DiastemaMediale = false;

            Hypodontia = false;

            Oligodontia = false;

            // String-types
            OrNecessary = null;

            // Nulling the text fields matches their defaults, so after setFromResult a text field
            // whose code is missing from the stored results reads as null.
            Variable = null;

            DispCode = null;
            
            Statistics = null;
        }

        /// <summary>
        /// Rebuilds the typed fields from the stored sub-results and is the reverse of
        /// prepareForSave. It works only when the inherited invalid flag is true. Once past that
        /// check, all fields are cleared, so earlier values are replaced rather than merged.
        /// </summary>
        public void setFromResult(){
            // When invalid is false, the method returns without changes and keeps the current
            // field values, including anything set through the properties.
            if (!invalid)
                return;

            // The loop below only appends to lists and only overwrites flags and text for codes it
            // finds. Clearing first is therefore what removes values from any earlier state.
            ClearSCORSchemaDataObject();
            // The returned value is discarded and only the side effect of the call is used. The
            // key passed is not one of the schema's codes.
            int? nop_test = getIntValue("foo"); // This is needed to finish initialization of this OBJ!
            // The sub-results are read from the inherited JournalInterventionResult; List.Sort
            // below reorders the list returned by SubResults in place.
            List<JournalInterventionResultObject> SCORSchemaResults = JournalInterventionResult.SubResults;
            // Sorting fixes the order in which ids are appended to the per-tooth lists. When a
            // flag or text code occurs more than once, it also decides which value is kept,
            // because the last one after sorting wins.
            SCORSchemaResults.Sort(new InterventionResultSorter());
            
            // Every sub-result is compared with all codes, and results whose ResultType matches
            // none are skipped. The comparison is ordinal string equality, so any difference in
            // case or padding prevents a match.
            foreach (JournalInterventionResultObject j in SCORSchemaResults)
            {
                // A per-tooth result adds its AnatomiId to the matching list; the result's own
                // true/false value is not read. Example: two ELEM_TOOTH_PRESENT results for
                // locations 11 and 21 give ToothPresent holding 11 and 21, in sorted order.
                if (j.ResultType == ELEM_TOOTH_PRESENT) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ToothPresent.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_FALLENOUT) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ToothFallenout.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_0) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode0.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_1) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode1.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_2) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode2.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_3) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode3.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_4) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode4.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_5) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode5.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_6) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode6.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_7) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode7.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_8) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode8.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_9) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCode9.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_SCOR_CODE_D) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.ScorCodeD.Add(SCORSchemaItem.AnatomiId);
                }
                if (j.ResultType == ELEM_TOOTH_GINGIVITIS) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.Gingivitis.Add(SCORSchemaItem.AnatomiId);
                }
                // Marginalis is the last per-tooth list restored. From here on, results set single
                // values instead of appending.
                if (j.ResultType == ELEM_TOOTH_MARGINALIS) {
                    LocationBinarySimple SCORSchemaItem = new LocationBinarySimple(j);
                    this.Marginalis.Add(SCORSchemaItem.AnatomiId);
                }
                // Flag results assign instead of appending, so a later result with the same code
                // overwrites an earlier one. A flag whose code is absent keeps the false set by
                // the clear step.
                if (j.ResultType == ELEM_ERUPTION_ANOMALY) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.EruptionAnomaly = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_ROTATION) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.Rotation = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_KIPNING) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.Kipning = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_INVERTED) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.Inverted = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_EXTREME_MAXIBULAR_OVERBITE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ExtremeMaxibularOverbite = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_MANDIBULAR_OVERBITE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.MandibularOverbite = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_DEEP_BITE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.DeepBite = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_OPEN_BITE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.OpenBite = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_DISTAL_OCCLUSION) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.DistalOcclusion = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_MESSIAL_OCCLUSION) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.MessialOcclusion = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_CROSSBITE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.CrossBite = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_SCISSORBITE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ScissorBite = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_MIDDLE_LINE_DISPLACEMENT) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.MiddleLineDisplacement = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_FORCEFULLY_DISPLACEMENT) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ForcefullyDisplayment = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_EXTREME_SPACE_PROBLEMS_UPPERJAW) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ExtremeSpaceProblemsUpperjaw = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_EXTREME_SPACE_PROBLEMS_LOWERJAW) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ExtremeSpaceProblemsLowerjaw = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_EXTREME_SPACE_SURPLUS_UPPERJAW) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ExtremeSpaceSurplusUpperjaw = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_EXTREME_SPACE_SURPLUS_LOWERJAW) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.ExtremeSpaceSurplusLowerjaw = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_ORALE_HABBITS) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.OralHabbits = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_DIASTEMA_MEDIALE) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.DiastemaMediale = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_HYPODONTIA) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.Hypodontia = SCORSchemaItem.BinaryValue;
                }
                if (j.ResultType == ELEM_OLIGODONTIA) {
                    BinarySimple SCORSchemaItem = new BinarySimple(j);
                    this.Oligodontia = SCORSchemaItem.BinaryValue;
                }
                // Text results assign StringValue in the same overwrite manner, and a code absent
                // from the results leaves its field null.
                if (j.ResultType == ELEM_OR_NECESSARY){
                    StrSimple SCORSchemaItem = new StrSimple(j);
                    this.OrNecessary = SCORSchemaItem.StringValue;
                }
                if (j.ResultType == ELEM_VARIABLE){
                    StrSimple SCORSchemaItem = new StrSimple(j);
                    this.Variable = SCORSchemaItem.StringValue;
                }
                if (j.ResultType == ELEM_DISP_CODE){
                    StrSimple SCORSchemaItem = new StrSimple(j);
                    this.DispCode = SCORSchemaItem.StringValue;
                }
                if (j.ResultType == ELEM_STATISTICS){
                    StrSimple SCORSchemaItem = new StrSimple(j);
                    // Statistics is the last code checked. Because the tests are independent ifs,
                    // every branch is evaluated for each result, but at most one can match since
                    // the codes are distinct.
                    this.Statistics = SCORSchemaItem.StringValue;
                }
            }
        }

    }
}
