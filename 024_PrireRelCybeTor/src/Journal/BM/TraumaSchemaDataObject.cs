/*
 * Holds the answers of one trauma schema as typed properties and per-kind lists, and converts them
 * to and from coded result values. addTraumaSKSCodes writes every scalar property under its code
 * through the inherited addString, addDate and addValue. It then writes every item of the per-kind
 * location lists and marks the object so it cannot be written twice. setFromResult goes the other
 * way: it walks the sorted sub-results of JournalInterventionResult, copies each recognised code
 * into its property, and gathers location-bound results into two grid lists plus a descending list
 * of distinct anatomy ids. The code constants are the shared key between both directions, so each
 * must stay unique.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;



namespace PrireRel.CybeTor.Journal.BM
{
    /// <summary>
    /// Inherits the result-building and reading members it uses (addString, addDate, addValue,
    /// getIntValue, JournalInterventionResult) from ResultItem; this class only decides which code
    /// each value is stored and recognised under.
    /// </summary>
    public class TraumaSchemaDataObject:PrireRel.CybeTor.Journal.BM.Model.ResultItem
    {
        #region "Definitions"

        /// <summary>
        /// Codes that setFromResult treats as location-bound findings: any sub-result whose
        /// ResultType equals one of these 15 strings becomes a LocationStrSimple in
        /// gridUndersoegelseRecords. As a public, non-readonly field, the array can be replaced or
        /// edited per instance, which changes what the next load picks up; addTraumaSKSCodes does
        /// not read it.
        /// </summary>
        public string[] gridUndersoegelseKlassIds = new string[] {
        ELEM_APLASI,
        ELEM_EXARTICULATION,
        ELEM_RODDANNELSE,
        ELEM_MM_INTRUSION,
        ELEM_MM_EXTRUSION,
        ELEM_MM_FACIAL_DISLOKATION,
        ELEM_MM_ORAL_DISLOKATION,
        ELEM_KRONEFRACTUR,
        ELEM_KRONE_RODFRACTOR,
        ELEM_RODFRACTUR,
        ELEM_LSNING,
        ELEM_VITALITET,
        ELEM_FARVE,
        ELEM_MHED_VED_TRYK,
        ELEM_MHED_VED_PERCUSSION,
        };

        /// <summary>
        /// The 11 codes setFromResult routes into gridTreatmentRecords, matched the same way as the
        /// findings. None of them occurs in gridUndersoegelseKlassIds, so a loaded result lands in
        /// at most one grid.
        /// </summary>
        public string[] gridTreatmentKlassIds = new string[] {
        ELEM_EXTRAKTION,
        ELEM_REIMPLANTATION,
        ELEM_TRANSPLATAION,
        ELEM_REPONERING,
        ELEM_FIXATION,
        ELEM_AFLASTNING,
        ELEM_PULPABEHANDLING,
        ELEM_BESKYTTELSESKAPPE,
        ELEM_NUVAFIL,
        ELEM_BESLIBNING,
        ELEM_MEDIKAM_BEHNANDLING,
        };

        /// <summary>
        /// Distinct AnatomiId values seen across both grids during setFromResult, left in
        /// descending order; replaced with a new list at the start of each load.
        /// </summary>
        private ArrayList _anatomiIds = new ArrayList();
        public ArrayList anatomiIds { get { return _anatomiIds; } set { _anatomiIds = value; } }
        /// <summary>
        /// Loaded location results whose code is in gridUndersoegelseKlassIds, in the order
        /// produced by InterventionResultSorter. Only setFromResult fills this list;
        /// addTraumaSKSCodes saves from the per-kind lists instead.
        /// </summary>
        private ArrayList _gridUndersoegelseRecords = new ArrayList();
        public ArrayList gridUndersoegelseRecords { get { return _gridUndersoegelseRecords; } set { _gridUndersoegelseRecords = value; } }
        /// <summary>
        /// Loaded location results whose code is in gridTreatmentKlassIds, filled the same way as
        /// gridUndersoegelseRecords.
        /// </summary>
        private ArrayList _gridTreatmentRecords = new ArrayList();
        public ArrayList gridTreatmentRecords { get { return _gridTreatmentRecords; } set { _gridTreatmentRecords = value; } }

        private int _InterventionId;
        public int InterventionId { get { return _InterventionId; } set { _InterventionId = value; } }

        /// <summary>
        /// Starts as ELEM_RESULT_TYPE; nothing in this class changes it afterwards.
        /// </summary>
        private string _ResultType = ELEM_RESULT_TYPE;
        public string ResultType { get { return _ResultType; } set { _ResultType = value; } }

        /// <summary>
        /// Backing fields for the scalar answers. The DateTime fields default to DateTime.MinValue
        /// and the bools to false, and addTraumaSKSCodes writes them even when never set, so an
        /// untouched schema still produces a date value and a yes/no value for each of them.
        /// </summary>
        private string _How;
        private string _Where;
        private bool _TreatmentStartedWithinOneHour;
        private DateTime _TimeOfAccident;
        private string _TissueDamage;
        private string _JawFracture;
        private string _OkRight;
        private string _OkLeft;
        private string _OkFront;
        private string _OkFrontOverbite;
        private string _SpaceRel;
        private string _InsuranceCompanyAddressPhone;
        private string _PoliceNumber;
        private string _AccidentNumber;
        private DateTime _ReportedDate;
        private DateTime _ConfirmedDate;
        private bool _CopyToHome;
        private string _Compensation;
        private string _Hospital;
        private string _Penicillin;
        private string _Tetanus;
        private string _DentalDiagnose;
        private string _Notes;

        /// <summary>
        /// Codes under which each scalar answer is written and by which it is recognised on load.
        /// setFromResult compares them with == against the stored ResultType, which is an exact,
        /// case-sensitive match, so changing one makes values saved under the old code unreadable
        /// here.
        /// </summary>
        private const string ELEM_RESULT_TYPE = "TMTDBA";
        private const string ELEM_WHERE = "TMTDBA001";
        private const string ELEM_HOW = "TMTDBA002";
        private const string ELEM_TREATMENT_STARTED_WITHIN_ONE_HOUR = "TMTDBA003";
        private const string ELEM_TIME_OF_ACCIDENT = "TMTDBA004";

        private const string ELEM_TISSUE_DAMAGE = "TMTDBAC001";
        private const string ELEM_JAW_FRACTURE = "TMTDBAC002";
        private const string ELEM_OKKLUSION_RIGHT = "TMTDBAC003";
        private const string ELEM_OKKLUSION_LEFT = "TMTDBAC005";
        private const string ELEM_OKKLUSION_FRONT = "TMTDBAC006";
        private const string ELEM_OKKLUSION_FRONT_OVERBITE = "TMTDBAC007";

        private const string ELEM_SPACE_RELATION = "TMTDBAC004";
        
        private const string ELEM_INSURANCE_COMPANY_ADDRESS_PHONE = "TMTDBAA001";
        private const string ELEM_POLICE_NUMBER = "TMTDBAA002";
        private const string ELEM_ACCIDENT_NUMBER = "TMTDBAA003";
        private const string ELEM_REPORTED_DATE = "TMTDBAA004";
        private const string ELEM_CONFIRMED_DATE = "TMTDBAA005";
        private const string ELEM_COPI_TO_HOME = "TMTDBAA006";
        private const string ELEM_COMPENSATION = "TMTDBAA007";

        private const string ELEM_HOSPITAL = "TMTDBAB001";
        private const string ELEM_PENICILLIN = "TMTDBAB002";
        private const string ELEM_TETANUS = "TMTDBAB003";

        private const string ELEM_DENTAL_DIAGNOSE = "TMTDBAB004";
        private const string ELEM_NOTES = "TMTDBAB016";
       
        /// <summary>
        /// Public finding codes that make up gridUndersoegelseKlassIds. Each must differ from every
        /// scalar code, because setFromResult tests every branch for every result and a shared code
        /// would fill a property and a grid from the same result.
        /// </summary>
        public const string ELEM_APLASI = "TMTDBAC008";
        public const string ELEM_EXARTICULATION = "TMTDBAC009";
        public const string ELEM_RODDANNELSE = "TMTDBAC010";
        public const string ELEM_MM_INTRUSION = "TMTDBAC011";
        public const string ELEM_MM_EXTRUSION = "TMTDBAC012";
        public const string ELEM_MM_FACIAL_DISLOKATION = "TMTDBAC013";
        public const string ELEM_MM_ORAL_DISLOKATION = "TMTDBAC014";
        public const string ELEM_KRONEFRACTUR = "TMTDBAC015";
        public const string ELEM_KRONE_RODFRACTOR = "TMTDBAC016";
        public const string ELEM_RODFRACTUR = "TMTDBAC017";
        public const string ELEM_LSNING = "TMTDBAC018";
        public const string ELEM_VITALITET = "TMTDBAC019";
        public const string ELEM_FARVE = "TMTDBAC020";
        public const string ELEM_MHED_VED_TRYK = "TMTDBAC021";
        public const string ELEM_MHED_VED_PERCUSSION = "TMTDBAC022";
        /// <summary>
        /// Treatment codes that make up gridTreatmentKlassIds; they must stay distinct from
        /// ELEM_HOSPITAL through ELEM_NOTES, which are checked in the same loop.
        /// </summary>
        public const string ELEM_EXTRAKTION = "TMTDBAB005";
        public const string ELEM_REIMPLANTATION = "TMTDBAB006";
        public const string ELEM_TRANSPLATAION = "TMTDBAB007";
        public const string ELEM_REPONERING = "TMTDBAB008";
        public const string ELEM_FIXATION = "TMTDBAB009";
        public const string ELEM_AFLASTNING = "TMTDBAB010";
        public const string ELEM_PULPABEHANDLING = "TMTDBAB011";
        public const string ELEM_BESKYTTELSESKAPPE = "TMTDBAB012";
        public const string ELEM_NUVAFIL = "TMTDBAB013";
        public const string ELEM_BESLIBNING = "TMTDBAB014";
        public const string ELEM_MEDIKAM_BEHNANDLING = "TMTDBAB015";
        #endregion


        #region "Properties"
        /// <summary>
        /// Guard flag for addTraumaSKSCodes: false until a call completes, true afterwards. The
        /// setter is public, so setting it back to false lets addTraumaSKSCodes run again on the
        /// same instance.
        /// </summary>
        private bool _dataPreparedForSave = false;
        public bool dataPreparedForSave { get { return _dataPreparedForSave; } set { _dataPreparedForSave = value; } }


        public string How { get { return _How; } set { _How = value; } }
        public string Where { get { return _Where; } set { _Where = value; } }
        public bool TreatmentStartedWithinOneHour { get { return _TreatmentStartedWithinOneHour; } set { _TreatmentStartedWithinOneHour = value; } }
        public DateTime TimeOfAccident { get { return _TimeOfAccident; } set { _TimeOfAccident = value; } }
        public string TissueDamage { get { return _TissueDamage; } set { _TissueDamage = value; } }
        public string JawFracture { get { return _JawFracture; } set { _JawFracture = value; } }
        public string OkRight { get { return _OkRight; } set { _OkRight = value; } }
        public string OkLeft { get { return _OkLeft; } set { _OkLeft = value; } }
        public string OkFront { get { return _OkFront; } set { _OkFront = value; } }
        public string OkFrontOverbite { get { return _OkFrontOverbite; } set { _OkFrontOverbite = value; } }
        public string SpaceRel { get { return _SpaceRel; } set { _SpaceRel = value; } }
        public string InsuranceCompanyAddressPhone { get { return _InsuranceCompanyAddressPhone; } set { _InsuranceCompanyAddressPhone = value; } }
        public string PoliceNumber { get { return _PoliceNumber; } set { _PoliceNumber = value; } }
        public string AccidentNumber { get { return _AccidentNumber; } set { _AccidentNumber = value; } }
        public DateTime ReportedDate { get { return _ReportedDate; } set { _ReportedDate = value; } }
        public DateTime ConfirmedDate { get { return _ConfirmedDate; } set { _ConfirmedDate = value; } }
        public bool CopyToHome { get { return _CopyToHome; } set { _CopyToHome = value; } }
        public string Compensation { get { return _Compensation; } set { _Compensation = value; } }
        public string Hospital { get { return _Hospital; } set { _Hospital = value; } }
        public string Penicillin { get { return _Penicillin; } set { _Penicillin = value; } }
        public string Tetanus { get { return _Tetanus; } set { _Tetanus = value; } }
        public string DentalDiagnose { get { return _DentalDiagnose; } set { _DentalDiagnose = value; } }
        public string Notes { get { return _Notes; } set { _Notes = value; } }

        /// <summary>
        /// Per-kind lists that addTraumaSKSCodes writes out item by item. Each element must be a
        /// LocationStrSimple: the foreach casts every element, so any other type throws
        /// InvalidCastException, and a null element fails when its Result is read. setFromResult
        /// does not refill these lists.
        /// </summary>
        private ArrayList _Aplasi = new ArrayList();
        public ArrayList Aplasi { get { return _Aplasi; } set { _Aplasi = value; } }
        private ArrayList _Exarticulation = new ArrayList();
        public ArrayList Exarticulation { get { return _Exarticulation; } set { _Exarticulation = value; } }
        private ArrayList _Roddannelse = new ArrayList();
        public ArrayList Roddannelse { get { return _Roddannelse; } set { _Roddannelse = value; } }
        private ArrayList _MM_intrusion = new ArrayList();
        public ArrayList MM_intrusion { get { return _MM_intrusion; } set { _MM_intrusion = value; } }
        private ArrayList _MM_extrusion = new ArrayList();
        public ArrayList MM_extrusion { get { return _MM_extrusion; } set { _MM_extrusion = value; } }
        private ArrayList _MM_facial = new ArrayList();
        public ArrayList MM_facial { get { return _MM_facial; } set { _MM_facial = value; } }
        private ArrayList _MM_oral_dislokation = new ArrayList();
        public ArrayList MM_oral_dislokation { get { return _MM_oral_dislokation; } set { _MM_oral_dislokation = value; } }
        private ArrayList _Kronefractur = new ArrayList();
        public ArrayList Kronefractur { get { return _Kronefractur; } set { _Kronefractur = value; } }
        private ArrayList _Krone_rodfractur = new ArrayList();
        public ArrayList Krone_rodfractur { get { return _Krone_rodfractur; } set { _Krone_rodfractur = value; } }
        private ArrayList _Rodfractur = new ArrayList();
        public ArrayList Rodfractur { get { return _Rodfractur; } set { _Rodfractur = value; } }
        private ArrayList _Lsning = new ArrayList();
        public ArrayList Lsning { get { return _Lsning; } set { _Lsning = value; } }
        private ArrayList _Vitalitet = new ArrayList();
        public ArrayList Vitalitet { get { return _Vitalitet; } set { _Vitalitet = value; } }
        private ArrayList _Farve = new ArrayList();
        public ArrayList Farve { get { return _Farve; } set { _Farve = value; } }
        private ArrayList _Mhed_ved_tryk = new ArrayList();
        public ArrayList Mhed_ved_tryk { get { return _Mhed_ved_tryk; } set { _Mhed_ved_tryk = value; } }
        private ArrayList _Mhed_ved_percussion = new ArrayList();
        public ArrayList Mhed_ved_percussion { get { return _Mhed_ved_percussion; } set { _Mhed_ved_percussion = value; } }
        private ArrayList _Extraktion = new ArrayList();
        public ArrayList Extraktion { get { return _Extraktion; } set { _Extraktion = value; } }
        private ArrayList _Reimplantation = new ArrayList();
        public ArrayList Reimplantation { get { return _Reimplantation; } set { _Reimplantation = value; } }
        private ArrayList _Transplantation = new ArrayList();
        public ArrayList Transplantation { get { return _Transplantation; } set { _Transplantation = value; } }
        private ArrayList _Reponering = new ArrayList();
        public ArrayList Reponering { get { return _Reponering; } set { _Reponering = value; } }
        private ArrayList _Fixation = new ArrayList();
        public ArrayList Fixation { get { return _Fixation; } set { _Fixation = value; } }
        private ArrayList _Aflastning = new ArrayList();
        public ArrayList Aflastning { get { return _Aflastning; } set { _Aflastning = value; } }
        private ArrayList _Pulpabehandling = new ArrayList();
        public ArrayList Pulpabehandling { get { return _Pulpabehandling; } set { _Pulpabehandling = value; } }
        private ArrayList _Beskyttelseskappe = new ArrayList();
        public ArrayList Beskyttelseskappe { get { return _Beskyttelseskappe; } set { _Beskyttelseskappe = value; } }
        private ArrayList _Nuvafil = new ArrayList();
        public ArrayList Nuvafil { get { return _Nuvafil; } set { _Nuvafil = value; } }
        private ArrayList _Beslibning = new ArrayList();
        public ArrayList Beslibning { get { return _Beslibning; } set { _Beslibning = value; } }
        private ArrayList _Medikam_behandling = new ArrayList();
        public ArrayList Medikam_behandling { get { return _Medikam_behandling; } set { _Medikam_behandling = value; } }
        #endregion

        #region Data Mapping

        /// <summary>
        /// Turns every property into result values in a fixed order: accident time, where and how,
        /// the one-hour flag, tissue and jaw, occlusion and space relation, insurance, accident and
        /// police numbers, the two dates, compensation, copy-to-home, hospital, penicillin,
        /// tetanus, diagnosis and notes. It then writes all 26 per-kind lists, from Aplasi to
        /// Medikam_behandling. It can run only once per instance unless dataPreparedForSave is
        /// reset.
        /// </summary>
        public void addTraumaSKSCodes()
        {

            // A second call on the same instance stops here before anything is added, so no value
            // is written twice.
            if (dataPreparedForSave)
            {
                throw new NotSupportedException("The Schema results can only be saved one time per schema being filled. Resolution: Create new schema and save the values to the newly created schema.");
            }

            // Scalar values are passed on as they are; null strings and unset dates are not
            // filtered here, so how they are stored is decided by addString and addDate.
            addDate(ELEM_TIME_OF_ACCIDENT, TimeOfAccident);

            addString(ELEM_WHERE, Where);
            addString(ELEM_HOW, How);

            // Bools go through BinarySimple, built from the code and the value, and its Result is
            // added; the flag is written even when it is false.
            addValue(new BinarySimple(ELEM_TREATMENT_STARTED_WITHIN_ONE_HOUR, TreatmentStartedWithinOneHour).Result);

            addString(ELEM_TISSUE_DAMAGE, TissueDamage);
            addString(ELEM_JAW_FRACTURE, JawFracture);

            addString(ELEM_OKKLUSION_RIGHT, OkRight);
            addString(ELEM_OKKLUSION_LEFT, OkLeft);
            addString(ELEM_OKKLUSION_FRONT, OkFront);
            addString(ELEM_OKKLUSION_FRONT_OVERBITE, OkFrontOverbite);

            addString(ELEM_SPACE_RELATION, SpaceRel);

            addString(ELEM_INSURANCE_COMPANY_ADDRESS_PHONE, InsuranceCompanyAddressPhone);

            addString(ELEM_ACCIDENT_NUMBER, AccidentNumber);
            addString(ELEM_POLICE_NUMBER, PoliceNumber);

            addDate(ELEM_REPORTED_DATE, ReportedDate);
            addDate(ELEM_CONFIRMED_DATE, ConfirmedDate);

            addString(ELEM_COMPENSATION, Compensation);

            addValue(new BinarySimple(ELEM_COPI_TO_HOME, CopyToHome).Result);

            addString(ELEM_HOSPITAL, Hospital);
            addString(ELEM_PENICILLIN, Penicillin);
            addString(ELEM_TETANUS, Tetanus);

            addString(ELEM_DENTAL_DIAGNOSE, DentalDiagnose);
            addString(ELEM_NOTES, Notes);

            // Each item's Result is passed on unchanged; this method does not compare it with the
            // list's code constant, and an empty list adds nothing. The 26 loops run in the same
            // order as the list properties are declared.
            foreach (LocationStrSimple item in Aplasi)
                addValue(item.Result);
            foreach (LocationStrSimple item in Exarticulation)
                addValue(item.Result);
            foreach (LocationStrSimple item in Roddannelse)
                addValue(item.Result);
            foreach (LocationStrSimple item in MM_intrusion)
                addValue(item.Result);
            foreach (LocationStrSimple item in MM_extrusion)
                addValue(item.Result);
            foreach (LocationStrSimple item in MM_facial)
                addValue(item.Result);
            foreach (LocationStrSimple item in MM_oral_dislokation)
                addValue(item.Result);
            foreach (LocationStrSimple item in Kronefractur)
                addValue(item.Result);
            foreach (LocationStrSimple item in Krone_rodfractur)
                addValue(item.Result);
            foreach (LocationStrSimple item in Rodfractur)
                addValue(item.Result);
            foreach (LocationStrSimple item in Lsning)
                addValue(item.Result);
            foreach (LocationStrSimple item in Vitalitet)
                addValue(item.Result);
            foreach (LocationStrSimple item in Farve)
                addValue(item.Result);
            foreach (LocationStrSimple item in Mhed_ved_tryk)
                addValue(item.Result);
            foreach (LocationStrSimple item in Mhed_ved_percussion)
                addValue(item.Result);
            foreach (LocationStrSimple item in Extraktion)
                addValue(item.Result);
            foreach (LocationStrSimple item in Reimplantation)
                addValue(item.Result);
            foreach (LocationStrSimple item in Transplantation)
                addValue(item.Result);
            foreach (LocationStrSimple item in Reponering)
                addValue(item.Result);
            foreach (LocationStrSimple item in Fixation)
                addValue(item.Result);
            foreach (LocationStrSimple item in Aflastning)
                addValue(item.Result);
            foreach (LocationStrSimple item in Pulpabehandling)
                addValue(item.Result);
            foreach (LocationStrSimple item in Beskyttelseskappe)
                addValue(item.Result);
            foreach (LocationStrSimple item in Nuvafil)
                addValue(item.Result);
            foreach (LocationStrSimple item in Beslibning)
                addValue(item.Result);
            foreach (LocationStrSimple item in Medikam_behandling)
                addValue(item.Result);


            // Set only after every value has been added; if an earlier step throws, the flag stays
            // false, while the values added before the exception have already been passed on.
            dataPreparedForSave = true;
            
        }

        /// <summary>
        /// Rebuilds the object from JournalInterventionResult.SubResults. Only the three
        /// grid-related lists are reset. Scalar properties without a matching sub-result keep
        /// whatever value they had before, and the per-kind lists used by addTraumaSKSCodes are
        /// left untouched.
        /// </summary>
        public void setFromResult()
        {
            // New lists are assigned rather than cleared, so a list obtained from the getter
            // before the load keeps its old contents.
            gridUndersoegelseRecords = new ArrayList();
            gridTreatmentRecords = new ArrayList();
            anatomiIds = new ArrayList();
            getIntValue("foo");

            // Each element of SubResults is matched below by its ResultType alone.
            List<JournalInterventionResultObject> intervResults = JournalInterventionResult.SubResults;
            // Sorting decides which sub-result wins when a scalar code appears more than once,
            // because the loop overwrites on each match and the last one in sorter order is kept.
            // For example, two results coded ELEM_HOW sorted as A then B leave How equal to B's
            // string. The sort also fixes the order of the grid lists.
            intervResults.Sort(new InterventionResultSorter());
            foreach (JournalInterventionResultObject res in intervResults)
            {
                // Every if is tested for every result, with no else-if. Because all codes are
                // distinct, at most one branch matches, and a result that matches none is skipped.
                if (res.ResultType == ELEM_TIME_OF_ACCIDENT)
                {
                    TimeOfAccident = new DateSimple(res).DateValue;
                }
                if (res.ResultType == ELEM_WHERE)
                    Where = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_HOW)
                    How = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_TREATMENT_STARTED_WITHIN_ONE_HOUR)
                    TreatmentStartedWithinOneHour = new BinarySimple(res).BinaryValue;

                if (res.ResultType == ELEM_TISSUE_DAMAGE)
                    TissueDamage = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_JAW_FRACTURE)
                    JawFracture = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_OKKLUSION_RIGHT)
                    OkRight = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_OKKLUSION_LEFT)
                    OkLeft = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_OKKLUSION_FRONT)
                    OkFront = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_OKKLUSION_FRONT_OVERBITE)
                    OkFrontOverbite = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_SPACE_RELATION)
                    SpaceRel = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_INSURANCE_COMPANY_ADDRESS_PHONE)
                    InsuranceCompanyAddressPhone = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_ACCIDENT_NUMBER)
                    AccidentNumber = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_POLICE_NUMBER)
                    PoliceNumber = new StrSimple(res).StringValue;

                // Dates are read back through DateSimple, the counterpart of addDate on the save
                // side.
                if (res.ResultType == ELEM_REPORTED_DATE)
                    ReportedDate = new DateSimple(res).DateValue;
                if (res.ResultType == ELEM_CONFIRMED_DATE)
                    ConfirmedDate = new DateSimple(res).DateValue;

                if (res.ResultType == ELEM_COMPENSATION)
                    Compensation = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_COPI_TO_HOME)
                    CopyToHome = new BinarySimple(res).BinaryValue;

                if (res.ResultType == ELEM_HOSPITAL)
                    Hospital = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_PENICILLIN)
                    Penicillin = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_TETANUS)
                    Tetanus = new StrSimple(res).StringValue;

                if (res.ResultType == ELEM_DENTAL_DIAGNOSE)
                    DentalDiagnose = new StrSimple(res).StringValue;
                if (res.ResultType == ELEM_NOTES)
                    Notes = new StrSimple(res).StringValue;

                // Array.IndexOf uses string equality, so membership follows the same exact match
                // as the scalar checks; -1 means the code is not a finding code.
                if (Array.IndexOf(gridUndersoegelseKlassIds, res.ResultType) != -1)
                {
                    LocationStrSimple ls = new LocationStrSimple(res);
                    // The Contains check keeps anatomiIds free of duplicates, so a location with
                    // several findings or treatments is listed once; ids are compared with Equals.
                    if (!anatomiIds.Contains(ls.AnatomiId))
                    {
                        anatomiIds.Add(ls.AnatomiId);
                    }
                    // Every matching result is kept, duplicates included; only the id list is
                    // deduplicated.
                    gridUndersoegelseRecords.Add(ls);
                }

                // Same handling for treatment codes. Because the two code arrays share no entry,
                // this branch and the one above never both run for one result.
                if (Array.IndexOf(gridTreatmentKlassIds, res.ResultType) != -1)
                {
                    LocationStrSimple ls = new LocationStrSimple(res);
                    if (!anatomiIds.Contains(ls.AnatomiId))
                    {
                        anatomiIds.Add(ls.AnatomiId);
                    }
                    gridTreatmentRecords.Add(ls);                
                }
            }

            // ArrayList.Sort orders the ids by their own comparison and Reverse flips that order,
            // giving descending order. For example, ids 11, 21 and 11 gathered in that order are
            // first reduced to 11, 21 and then end as 21, 11. Ids of types that cannot be compared
            // with each other make Sort throw.
            anatomiIds.Sort();
            anatomiIds.Reverse();
        }



        #endregion

    }


}
