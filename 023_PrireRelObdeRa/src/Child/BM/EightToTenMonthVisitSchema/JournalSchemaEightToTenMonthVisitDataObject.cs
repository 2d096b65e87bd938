/*
 * Holds the answers of one 8-10 month visit journal form and converts them to and from a tree of
 * JournalInterventionResultObject. getJournalInterventionResults builds one top-level result of
 * type TMSAK. Its SubResults hold a text element for each of the six remark sections, a coded
 * element for each checkbox that is true, and the visit date. It returns nothing unless the
 * inherited hasChanges flag is set. setFromResult goes the other way: it matches each stored
 * sub-result by element code and, for checkboxes, by coded value, sets the matching property, then
 * clears hasChanges.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using ArcheTypes = PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema
{
    /// <summary>
    /// Overrides GetResultType, getJournalInterventionResults and setFromResult from
    /// JournalSchemaDataObject, and relies on its Header and hasChanges members. Each property is a
    /// plain field-backed value with no validation, so any combination of flags can be set at once,
    /// including a no-remarks flag together with the other flags of the same section.
    /// </summary>
    public class JournalSchemaEightToTenMonthVisitDataObject : JournalSchemaDataObject
    {
        #region ConstantStringsFromFactoryConfig
        /// <summary>
        /// Type of the single top-level result written by getJournalInterventionResults and
        /// reported by GetResultType; setFromResult does not check it on the result it is given.
        /// </summary>
        const string RESULT_TYPE = "TMSAK";
        /// <summary>
        /// In each section the remark text has its own element code, one above the code shared by
        /// that section's checkboxes, e.g. TMSAKA016 for the text and TMSAKA015 for the two
        /// checkboxes of this section.
        /// </summary>
        const string ELEM_KONTAKT_MED_BARNET_BEMAERKNING = "TMSAKA016";
        const string ELEM_KONTAKT_MED_BARNET__HENVIST = "TMSAKA015";
        /// <summary>
        /// Same element code as the Henvist flag; on both write and read the two are told apart
        /// only by the coded value, TMSAKB008A here against TMSAKB008B for Henvist.
        /// </summary>
        const string ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER = "TMSAKA015";
        const string ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING = "TMSAKA014";
        /// <summary>
        /// All eight checkbox constants of this section share TMSAKA013, so setFromResult needs the
        /// coded values TMSAKB007A to TMSAKB007H and TMSAKB007Z to tell them apart.
        /// </summary>
        const string ELEM_SIGNALER_OG_REAKTIONER__ANDET = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__HENVIST = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__TRIST = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__SOEVN = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__DOEGNRYTME = "TMSAKA013";
        const string ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER = "TMSAKA013";
        const string ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING = "TMSAKA012";
        /// <summary>
        /// The six checkboxes of this section share TMSAKA011 and are distinguished by coded values
        /// TMSAKB006A to TMSAKB006F and TMSAKB006Z.
        /// </summary>
        const string ELEM_KONTAKT_OG_SAMSPIL__ANDET = "TMSAKA011";
        const string ELEM_KONTAKT_OG_SAMSPIL__HENVIST = "TMSAKA011";
        const string ELEM_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER = "TMSAKA011";
        const string ELEM_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSESMAESSIGE_BEHOV = "TMSAKA011";
        const string ELEM_KONTAKT_OG_SAMSPIL__AKTIVITETER_EFTER_BARNETS_BEHOV = "TMSAKA011";
        const string ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE = "TMSAKA011";
        const string ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER = "TMSAKA011";
        const string ELEM_MOTHER_MENTAL_CONDITION = "TMSAKA009";
        const string RESULT_MOTHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAKB005A";
        const string RESULT_MOTHERS_MENTAL_CONDITION_SAD = "TMSAKB005B";
        const string RESULT_MOTHERS_MENTAL_CONDITION_ANXIETY = "TMSAKB005C";
        const string RESULT_MOTHERS_MENTAL_CONDITION_SLEEP = "TMSAKB005D";
        const string RESULT_MOTHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSAKB005E";
        const string RESULT_MOTHERS_MENTAL_CONDITION_REFERRED = "TMSAKB005F";
        const string RESULT_MOTHERS_MENTAL_CONDITION_OTHER = "TMSAKB005Z";
        const string ELEM_MOTHER_MENTAL_CONDITION_COMMENTS = "TMSAKA010";
        const string ELEM_FATHER_MENTAL_CONDITION = "TMSAKA017";
        const string RESULT_FATHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAKB009A";
        const string RESULT_FATHERS_MENTAL_CONDITION_SAD = "TMSAKB009B";
        const string RESULT_FATHERS_MENTAL_CONDITION_ANXIETY = "TMSAKB009C";
        const string RESULT_FATHERS_MENTAL_CONDITION_SLEEP = "TMSAKB009D";
        const string RESULT_FATHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSAKB009E";
        const string RESULT_FATHERS_MENTAL_CONDITION_REFERRED = "TMSAKB009F";
        const string RESULT_FATHERS_MENTAL_CONDITION_OTHER = "TMSAKB009Z";
        const string ELEM_FATHER_MENTAL_CONDITION_COMMENTS = "TMSAKA018";
        const string ELEM_ERNAERING_OG_SPISNING_BEMAERKNING = "TMSAKA008";
        /// <summary>
        /// The six nutrition checkboxes share TMSAKA007 and are told apart by coded values in the
        /// TMSAKB004 range, including the one written for NutritionNotUsingSpoon.
        /// </summary>
        const string ELEM_ERNAERING_OG_SPISNING__ANDET = "TMSAKA007";
        const string ELEM_ERNAERING_OG_SPISNING__HENVIST = "TMSAKA007";
        const string ELEM_ERNAERING_OG_SPISNING__SPISER_IKKE_MED_SKE = "TMSAKA007";
        const string ELEM_ERNAERING_OG_SPISNING__DRIKKER_IKKE_AF_KOP = "TMSAKA007";
        const string ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNINGEN = "TMSAKA007";
        const string ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER = "TMSAKA007";
        const string ELEM_U_S_OG_OBS_BEMAERKNING = "TMSAKA006";
        /// <summary>
        /// The two checkboxes of this section share TMSAKA005; Henvist writes TMSAKB003B and
        /// no-remarks writes TMSAKB003A.
        /// </summary>
        const string ELEM_US_OG_OBS__HENVIST = "TMSAKA005";
        const string ELEM_US_OG_OBS__INGEN_BEMAERKNINGER = "TMSAKA005";
        const string ELEM_SIDEN_SIDST_BEMAERKNING = "TMSAKA004";
        const string ELEM_SIDEN_SIDST__INGEN_BEMAERKNINGER = "TMSAKA003";
        /// <summary>
        /// The three present-at-visit flags share TMSAKA002 and are written as TMSAKB001C,
        /// TMSAKB001B and TMSAKB001A respectively, so any mix of them can be stored side by side.
        /// </summary>
        const string ELEM_TILSTEDE_VED_VISITATION_ANDRE = "TMSAKA002";
        const string ELEM_TILSTEDE_VED_VISITATION_FAR = "TMSAKA002";
        const string ELEM_TILSTEDE_VED_VISITATION_MOR = "TMSAKA002";
        /// <summary>
        /// Element code of the visit date, written through DateSimple instead of StrSimple or
        /// KlassSimple.
        /// </summary>
        const string ELEM_VISITATIONSDATO = "TMSAKA001";
        #endregion ConstantStringsFromFactoryConfig

        /// <summary>
        /// Gives the base class the same top-level type that getJournalInterventionResults stamps
        /// on its result.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// Fixed display title; it is not stored in or read from the results.
        /// </summary>
        public string SchemaTitel { get { return "8-10 måneders besøg"; } }

        /// <summary>
        /// Pass-through to the inherited Header; reading it throws a plain Exception when no header
        /// is attached, so callers must attach one before showing documentation details.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The 8-10 Month Visitation schema selected does not have a header associated.");
                }

                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// Same guard as Documented: throws when Header is null, otherwise returns the value held
        /// in Header.DocumentedBy.
        /// </summary>
        public int DocumentedBy
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The 8-10 Month Visitation schema selected does not have a header associated.");
                }

                return Header.DocumentedBy;
            }
        }

        #region 1. Kontakt med barnet
        /// <summary>
        /// Free-text remark for the section; null until set or loaded.
        /// getJournalInterventionResults writes it on every call, even when it is still null.
        /// </summary>
        private string _kontaktMedBarnetBemaerkning = null;
        public string KontaktMedBarnetBemaerkning
        {
            get { return _kontaktMedBarnetBemaerkning; }
            set { _kontaktMedBarnetBemaerkning = value; }
        }

        /// <summary>
        /// When true, written as element TMSAKA015 with coded value TMSAKB008B; when false nothing
        /// is written for it.
        /// </summary>
        bool _kontaktMedBarnet_Henvist = false;
        public bool KontaktMedBarnet_Henvist
        {
            get { return _kontaktMedBarnet_Henvist; }
            set { _kontaktMedBarnet_Henvist = value; }
        }

        /// <summary>
        /// When true, written as TMSAKA015 with coded value TMSAKB008A. It shares the element code
        /// with the Henvist flag, so both can be written at once.
        /// </summary>
        bool _kontaktMedBarnet_IngenBemaerkninger = false;
        public bool KontaktMedBarnet_IngenBemaerkninger
        {
            get { return _kontaktMedBarnet_IngenBemaerkninger; }
            set { _kontaktMedBarnet_IngenBemaerkninger = value; }
        }
        #endregion 1. Kontakt med barnet

        #region 2. Børnesundhedsplejerskens oplevelse af barnets signaler og reaktioner
        /// <summary>
        /// Remark text for the signals and reactions section, written under TMSAKA014 regardless of
        /// whether it is null.
        /// </summary>
        private string _signalerOgReaktionerBemaerkning = null;
        public string SignalerOgReaktionerBemaerkning
        {
            get { return _signalerOgReaktionerBemaerkning; }
            set { _signalerOgReaktionerBemaerkning = value; }
        }

        /// <summary>
        /// Each flag in this section becomes one KlassSimple under TMSAKA013 when true; false flags
        /// leave no trace, so on reload they keep whatever value the object already had.
        /// </summary>
        bool _signalerOgReaktioner_Andet = false;
        public bool SignalerOgReaktioner_Andet
        {
            get { return _signalerOgReaktioner_Andet; }
            set { _signalerOgReaktioner_Andet = value; }
        }

        bool _signalerOgReaktioner_Henvist = false;
        public bool SignalerOgReaktioner_Henvist
        {
            get { return _signalerOgReaktioner_Henvist; }
            set { _signalerOgReaktioner_Henvist = value; }
        }

        bool _signalerOgReaktioner_DifferentieringForaeldreAndre = false;
        public bool SignalerOgReaktioner_DifferentieringForaeldreAndre
        {
            get { return _signalerOgReaktioner_DifferentieringForaeldreAndre; }
            set { _signalerOgReaktioner_DifferentieringForaeldreAndre = value; }
        }

        bool _signalerOgReaktioner_Trist = false;
        public bool SignalerOgReaktioner_Trist
        {
            get { return _signalerOgReaktioner_Trist; }
            set { _signalerOgReaktioner_Trist = value; }
        }

        bool _signalerOgReaktioner_Pirrelig = false;
        public bool SignalerOgReaktioner_Pirrelig
        {
            get { return _signalerOgReaktioner_Pirrelig; }
            set { _signalerOgReaktioner_Pirrelig = value; }
        }

        /// <summary>
        /// A yes/no flag despite the degree-like name; only its true state is stored, as
        /// TMSAKB007D.
        /// </summary>
        bool _signalerOgReaktioner_UroGraad = false;
        public bool SignalerOgReaktioner_UroGraad
        {
            get { return _signalerOgReaktioner_UroGraad; }
            set { _signalerOgReaktioner_UroGraad = value; }
        }

        bool _signalerOgReaktioner_Soevn = false;
        public bool SignalerOgReaktioner_Soevn
        {
            get { return _signalerOgReaktioner_Soevn; }
            set { _signalerOgReaktioner_Soevn = value; }
        }

        bool _signalerOgReaktioner_Doegnrytme = false;
        public bool SignalerOgReaktioner_Doegnrytme
        {
            get { return _signalerOgReaktioner_Doegnrytme; }
            set { _signalerOgReaktioner_Doegnrytme = value; }
        }

        /// <summary>
        /// Written as TMSAKB007A; nothing stops it from being true alongside other flags of this
        /// section, and both are then written.
        /// </summary>
        bool _signalerOgReaktioner_IngenBemaerkninger = false;
        public bool SignalerOgReaktioner_IngenBemaerkninger
        {
            get { return _signalerOgReaktioner_IngenBemaerkninger; }
            set { _signalerOgReaktioner_IngenBemaerkninger = value; }
        }
        #endregion 2. Børnesundhedsplejerskens oplevelse af barnets signaler og reaktioner

        #region 3. Børnesundhedsplejerskens vurdering af kontakt og samspil med barnet.
        /// <summary>
        /// Remark text for the contact and interaction section, written under TMSAKA012.
        /// </summary>
        private string _kontaktOgSamspilBemaerkning = null;
        public string KontaktOgSamspilBemaerkning
        {
            get { return _kontaktOgSamspilBemaerkning; }
            set { _kontaktOgSamspilBemaerkning = value; }
        }

        /// <summary>
        /// Like every flag in this section, this is emitted under TMSAKA011 only when true, here
        /// with coded value TMSAKB006Z.
        /// </summary>
        bool _kontaktOgSamspil_Andet = false;
        public bool KontaktOgSamspil_Andet
        {
            get { return _kontaktOgSamspil_Andet; }
            set { _kontaktOgSamspil_Andet = value; }
        }

        bool _kontaktOgSamspil_Henvist = false;
        public bool KontaktOgSamspil_Henvist
        {
            get { return _kontaktOgSamspil_Henvist; }
            set { _kontaktOgSamspil_Henvist = value; }
        }

        bool _kontaktOgSamspil_SoeskendesReaktioner = false;
        public bool KontaktOgSamspil_SoeskendesReaktioner
        {
            get { return _kontaktOgSamspil_SoeskendesReaktioner; }
            set { _kontaktOgSamspil_SoeskendesReaktioner = value; }
        }

        bool _kontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov = false;
        public bool KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov
        {
            get { return _kontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov; }
            set { _kontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov = value; }
        }

        bool _kontaktOgSamspil_AktiviteterEfterBarnetsBehov = false;
        public bool KontaktOgSamspil_AktiviteterEfterBarnetsBehov
        {
            get { return _kontaktOgSamspil_AktiviteterEfterBarnetsBehov; }
            set { _kontaktOgSamspil_AktiviteterEfterBarnetsBehov = value; }
        }

        bool _kontaktOgSamspil_BarnetsPasningOgPleje = false;
        public bool KontaktOgSamspil_BarnetsPasningOgPleje
        {
            get { return _kontaktOgSamspil_BarnetsPasningOgPleje; }
            set { _kontaktOgSamspil_BarnetsPasningOgPleje = value; }
        }

        bool _kontaktOgSamspil_IngenBemaerkninger = false;
        public bool KontaktOgSamspil_IngenBemaerkninger
        {
            get { return _kontaktOgSamspil_IngenBemaerkninger; }
            set { _kontaktOgSamspil_IngenBemaerkninger = value; }
        }
        #endregion 3. Børnesundhedsplejerskens vurdering af kontakt og samspil med barnet.

        #region 7. Ernæring og spisning
        /// <summary>
        /// Remark text for the nutrition section, written under TMSAKA008.
        /// </summary>
        private string _ernaeringOgSpisningBemaerkning = null;
        public string ErnaeringOgSpisningBemaerkning
        {
            get { return _ernaeringOgSpisningBemaerkning; }
            set { _ernaeringOgSpisningBemaerkning = value; }
        }

        /// <summary>
        /// Emitted under TMSAKA007 with coded value TMSAKB004Z when true.
        /// </summary>
        bool _ernaeringOgSpisning_Andet = false;
        public bool ErnaeringOgSpisning_Andet
        {
            get { return _ernaeringOgSpisning_Andet; }
            set { _ernaeringOgSpisning_Andet = value; }
        }

        bool _ernaeringOgSpisning_Henvist = false;
        public bool ErnaeringOgSpisning_Henvist
        {
            get { return _ernaeringOgSpisning_Henvist; }
            set { _ernaeringOgSpisning_Henvist = value; }
        }

        /// <summary>
        /// Auto-property unlike its neighbours, but handled the same way: when true it is written
        /// under TMSAKA007 with coded value TMSAKB004E, and setFromResult sets it from that pair.
        /// </summary>
        public bool NutritionNotUsingSpoon { get; set; }

        bool _ernaeringOgSpisning_DrikkerIkkeAfKop = false;
        public bool ErnaeringOgSpisning_DrikkerIkkeAfKop
        {
            get { return _ernaeringOgSpisning_DrikkerIkkeAfKop; }
            set { _ernaeringOgSpisning_DrikkerIkkeAfKop = value; }
        }
        
        bool _ernaeringOgSpisning_ProblemerMedSpisningen = false;
        public bool ErnaeringOgSpisning_ProblemerMedSpisningen
        {
            get { return _ernaeringOgSpisning_ProblemerMedSpisningen; }
            set { _ernaeringOgSpisning_ProblemerMedSpisningen = value; }
        }

        bool _ernaeringOgSpisning_IngenBemaerkninger = false;
        public bool ErnaeringOgSpisning_IngenBemaerkninger
        {
            get { return _ernaeringOgSpisning_IngenBemaerkninger; }
            set { _ernaeringOgSpisning_IngenBemaerkninger = value; }
        }
        #endregion 7. Ernæring og spisning

        #region 8. U/S og Obs
        /// <summary>
        /// Remark text for the U/S and Obs section, written under TMSAKA006.
        /// </summary>
        private string _uSOgObsBemaerkning = null;
        public string USOgObsBemaerkning
        {
            get { return _uSOgObsBemaerkning; }
            set { _uSOgObsBemaerkning = value; }
        }

        /// <summary>
        /// Written as TMSAKA005 with coded value TMSAKB003B when true.
        /// </summary>
        bool _usOgObs_Henvist = false;
        public bool UsOgObs_Henvist
        {
            get { return _usOgObs_Henvist; }
            set { _usOgObs_Henvist = value; }
        }

        bool _usOgObs_IngenBemaerkninger = false;
        public bool UsOgObs_IngenBemaerkninger
        {
            get { return _usOgObs_IngenBemaerkninger; }
            set { _usOgObs_IngenBemaerkninger = value; }
        }
        #endregion 8. U/S og Obs

        #region 9. Siden sidst
        /// <summary>
        /// Remark text for the since-last-time section, written under TMSAKA004; this section has
        /// only the no-remarks checkbox besides it.
        /// </summary>
        private string _sidenSidstBemaerkning = null;
        public string SidenSidstBemaerkning
        {
            get { return _sidenSidstBemaerkning; }
            set { _sidenSidstBemaerkning = value; }
        }

        /// <summary>
        /// Written as TMSAKA003 with coded value TMSAKB002A when true.
        /// </summary>
        bool _sidenSidst_IngenBemaerkninger = false;
        public bool SidenSidst_IngenBemaerkninger
        {
            get { return _sidenSidst_IngenBemaerkninger; }
            set { _sidenSidst_IngenBemaerkninger = value; }
        }
        #endregion 9. Siden sidst

        #region Tilstede ved visitation & Visitationsdato

        /// <summary>
        /// The three presence flags are independent; with mother and father both present, two
        /// sub-results under TMSAKA002 are written, TMSAKB001B and TMSAKB001A.
        /// </summary>
        bool _tilstedeVedVisitationAndre = false;
        public bool TilstedeVedVisitationAndre
        {
            get { return _tilstedeVedVisitationAndre; }
            set { _tilstedeVedVisitationAndre = value; }
        }

        bool _tilstedeVedVisitationFar = false;
        public bool TilstedeVedVisitationFar
        {
            get { return _tilstedeVedVisitationFar; }
            set { _tilstedeVedVisitationFar = value; }
        }

        bool _tilstedeVedVisitationMor = false;
        public bool TilstedeVedVisitationMor
        {
            get { return _tilstedeVedVisitationMor; }
            set { _tilstedeVedVisitationMor = value; }
        }

        /// <summary>
        /// Holds default(DateTime) until set or loaded, and that default is still written, because
        /// the date element is added on every save.
        /// </summary>
        DateTime _visitationsdato;
        public DateTime Visitationsdato
        {
            get
            {
                return _visitationsdato;
            }

            set
            {
                _visitationsdato = value;
            }
        }
        #endregion

        /// <summary>
        /// Builds the stored form of the schema. Order of SubResults follows the statement order
        /// below: per section the remark text first, then the true flags; the presence flags and
        /// the date come last. Example: only SignalerOgReaktioner_Trist true and no remark texts
        /// gives six StrSimple entries (with null values), one KlassSimple (TMSAKA013, TMSAKB007F)
        /// and one DateSimple, eight sub-results in all.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            // Without pending changes the result is an empty array rather than null, so callers
            // can iterate it either way.
            if (hasChanges)
            {
                // Parent node carrying the TMSAK type; all answers are children in its SubResults
                // list, which must exist before the adds below.
                JournalInterventionResultObject JIROTopLevel = new JournalInterventionResultObject();
                JIROTopLevel.ResultType = RESULT_TYPE;

                JIROTopLevel.SubResults = new List<JournalInterventionResultObject>();

                #region 1. Kontakt med barnet
                // Each archetype wraps an element code and a value, and its Result property is
                // what gets stored; the remark text is added whether or not it holds text.
                JIROTopLevel.SubResults.Add(new ArcheTypes.StrSimple(ELEM_KONTAKT_MED_BARNET_BEMAERKNING, KontaktMedBarnetBemaerkning).Result);
                // Checkbox pattern used for the whole method: only a true flag adds an entry, and
                // the coded value passed here must match the one tested in setFromResult or the
                // flag will not survive a reload.
                if (KontaktMedBarnet_Henvist) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_MED_BARNET__HENVIST, "TMSAKB008B").Result); }
                if (KontaktMedBarnet_IngenBemaerkninger) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER, "TMSAKB008A").Result); }
                #endregion 1. Kontakt med barnet

                #region 2. Børnesundhedsplejerskens oplevelse af barnets signaler og reaktioner
                // Remark text under TMSAKA014, added before the flags of this section.
                JIROTopLevel.SubResults.Add(new ArcheTypes.StrSimple(ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING, SignalerOgReaktionerBemaerkning).Result);
                // Flags of this section are added from Z down to A, each under TMSAKA013 with its
                // own coded value.
                if (SignalerOgReaktioner_Andet) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__ANDET, "TMSAKB007Z").Result); }
                if (SignalerOgReaktioner_Henvist) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__HENVIST, "TMSAKB007H").Result); }
                if (SignalerOgReaktioner_DifferentieringForaeldreAndre) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE, "TMSAKB007G").Result); }
                if (SignalerOgReaktioner_Trist) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__TRIST, "TMSAKB007F").Result); }
                if (SignalerOgReaktioner_Pirrelig) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG, "TMSAKB007E").Result); }
                if (SignalerOgReaktioner_UroGraad) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD, "TMSAKB007D").Result); }
                if (SignalerOgReaktioner_Soevn) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__SOEVN, "TMSAKB007C").Result); }
                if (SignalerOgReaktioner_Doegnrytme) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__DOEGNRYTME, "TMSAKB007B").Result); }
                if (SignalerOgReaktioner_IngenBemaerkninger) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER, "TMSAKB007A").Result); }
                #endregion 2. Børnesundhedsplejerskens oplevelse af barnets signaler og reaktioner

                #region 3. Børnesundhedsplejerskens vurdering af kontakt og samspil med barnet.
                // Remark text under TMSAKA012, followed by the section's flags from Z down to A
                // under TMSAKA011.
                JIROTopLevel.SubResults.Add(new ArcheTypes.StrSimple(ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING, KontaktOgSamspilBemaerkning).Result);
                if (KontaktOgSamspil_Andet) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__ANDET, "TMSAKB006Z").Result); }
                if (KontaktOgSamspil_Henvist) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__HENVIST, "TMSAKB006F").Result); }
                if (KontaktOgSamspil_SoeskendesReaktioner) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER, "TMSAKB006E").Result); }
                if (KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSESMAESSIGE_BEHOV, "TMSAKB006D").Result); }
                if (KontaktOgSamspil_AktiviteterEfterBarnetsBehov) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__AKTIVITETER_EFTER_BARNETS_BEHOV, "TMSAKB006C").Result); }
                if (KontaktOgSamspil_BarnetsPasningOgPleje) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE, "TMSAKB006B").Result); }
                if (KontaktOgSamspil_IngenBemaerkninger) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER, "TMSAKB006A").Result); }
                #endregion 3. Børnesundhedsplejerskens vurdering af kontakt og samspil med barnet.

                #region 7. Ernæring og spisning
                // Remark text under TMSAKA008, followed by the nutrition flags under TMSAKA007.
                JIROTopLevel.SubResults.Add(new ArcheTypes.StrSimple(ELEM_ERNAERING_OG_SPISNING_BEMAERKNING, ErnaeringOgSpisningBemaerkning).Result);
                if (ErnaeringOgSpisning_Andet) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_ERNAERING_OG_SPISNING__ANDET, "TMSAKB004Z").Result); }
                if (ErnaeringOgSpisning_Henvist) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_ERNAERING_OG_SPISNING__HENVIST, "TMSAKB004F").Result); }
                // The auto-property NutritionNotUsingSpoon feeds the spoon element here, with
                // coded value TMSAKB004E.
                if (NutritionNotUsingSpoon) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_ERNAERING_OG_SPISNING__SPISER_IKKE_MED_SKE, "TMSAKB004E").Result); }
                if (ErnaeringOgSpisning_DrikkerIkkeAfKop) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_ERNAERING_OG_SPISNING__DRIKKER_IKKE_AF_KOP, "TMSAKB004D").Result); }
                if (ErnaeringOgSpisning_ProblemerMedSpisningen) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNINGEN, "TMSAKB004C").Result); }
                if (ErnaeringOgSpisning_IngenBemaerkninger) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER, "TMSAKB004A").Result); }
                #endregion 7. Ernæring og spisning

                #region 8. U/S og Obs
                // Remark text under TMSAKA006, followed by the two U/S flags under TMSAKA005.
                JIROTopLevel.SubResults.Add(new ArcheTypes.StrSimple(ELEM_U_S_OG_OBS_BEMAERKNING, USOgObsBemaerkning).Result);
                if (UsOgObs_Henvist) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_US_OG_OBS__HENVIST, "TMSAKB003B").Result); }
                if (UsOgObs_IngenBemaerkninger) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_US_OG_OBS__INGEN_BEMAERKNINGER, "TMSAKB003A").Result); }
                #endregion 8. U/S og Obs

                #region 9. Siden sidst
                // Remark text under TMSAKA004 and, when set, the no-remarks flag under TMSAKA003.
                JIROTopLevel.SubResults.Add(new ArcheTypes.StrSimple(ELEM_SIDEN_SIDST_BEMAERKNING, SidenSidstBemaerkning).Result);
                if (SidenSidst_IngenBemaerkninger) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_SIDEN_SIDST__INGEN_BEMAERKNINGER, "TMSAKB002A").Result); }
                #endregion 9. Siden sidst

                #region Tilstede ved visitation & Visitationsdato
                // Presence flags carry no remark text; each true one adds its own TMSAKA002 entry.
                if (TilstedeVedVisitationAndre) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_TILSTEDE_VED_VISITATION_ANDRE, "TMSAKB001C").Result); }
                if (TilstedeVedVisitationFar) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_TILSTEDE_VED_VISITATION_FAR, "TMSAKB001B").Result); }
                if (TilstedeVedVisitationMor) { JIROTopLevel.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_TILSTEDE_VED_VISITATION_MOR, "TMSAKB001A").Result); }

                // The date is added on every save, including default(DateTime) when it was never
                // set.
                JIROTopLevel.SubResults.Add(new ArcheTypes.DateSimple(ELEM_VISITATIONSDATO, Visitationsdato).Result);
                #endregion

                // Always a one-element array holding the single top-level result when there are
                // changes.
                return new[] { JIROTopLevel };
            }
            else
            {
                return new JournalInterventionResultObject[0];
            }
        }

        /// <summary>
        /// Loads the properties from stored results. It reads only the first array element, so the
        /// array must hold at least one result and that result's SubResults must be non-null. Flags
        /// are only ever set to true here, never cleared, so loading into an object that already
        /// has flags set can leave stale true values. Sub-results whose code and value match no
        /// branch are skipped without error.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // Any results after the first are ignored, and the top-level ResultType is not checked
            // against TMSAK.
            var subResults = JIRO[0].SubResults;

            // Sorts the caller's own list in place using InterventionResultSorter, so the
            // passed-in result is reordered as a side effect.
            subResults.Sort(new InterventionResultSorter());

            // Each sub-result goes through one if/else chain; the first branch whose element code
            // and, for checkboxes, coded value both match wins, and later branches are not tried.
            foreach (var subElem in subResults)
            {
                #region 1. Kontakt med barnet
                if (subElem.ResultType == ELEM_KONTAKT_MED_BARNET_BEMAERKNING)
                {
                    // Remark texts have unique element codes, so the code alone selects the
                    // branch; if the list held two entries with this code, the later one after
                    // sorting would overwrite the earlier.
                    KontaktMedBarnetBemaerkning = new ArcheTypes.StrSimple(subElem).StringValue;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_MED_BARNET__HENVIST && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB008B")
                {
                    // Reached only when the element is TMSAKA015 and its coded value is
                    // TMSAKB008B; a TMSAKA015 entry with TMSAKB008A fails this test and falls
                    // through to the next branch.
                    KontaktMedBarnet_Henvist = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB008A")
                {
                    // Second of the two TMSAKA015 branches; a TMSAKA015 entry with any other coded
                    // value matches neither and is skipped.
                    KontaktMedBarnet_IngenBemaerkninger = true;
                }
                #endregion 1. Kontakt med barnet

                #region 2. Børnesundhedsplejerskens oplevelse af barnets signaler og reaktioner
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING)
                {
                    // String value of the TMSAKA014 element becomes the remark text of this
                    // section.
                    SignalerOgReaktionerBemaerkning = new ArcheTypes.StrSimple(subElem).StringValue;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__ANDET && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007Z")
                {
                    // Every TMSAKA013 entry first reaches this test. Example: a stored (TMSAKA013,
                    // TMSAKB007F) fails here because the value is not TMSAKB007Z, then fails the
                    // H, G tests and matches the Trist branch further down.
                    SignalerOgReaktioner_Andet = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__HENVIST && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007H")
                {
                    SignalerOgReaktioner_Henvist = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007G")
                {
                    SignalerOgReaktioner_DifferentieringForaeldreAndre = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__TRIST && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007F")
                {
                    // Reached for TMSAKA013 only after the Z, H and G branches rejected the coded
                    // value; a KlassSimple is built again for each branch tried.
                    SignalerOgReaktioner_Trist = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007E")
                {
                    SignalerOgReaktioner_Pirrelig = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007D")
                {
                    SignalerOgReaktioner_UroGraad = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__SOEVN && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007C")
                {
                    SignalerOgReaktioner_Soevn = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__DOEGNRYTME && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007B")
                {
                    SignalerOgReaktioner_Doegnrytme = true;
                }
                else if (subElem.ResultType == ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB007A")
                {
                    // Last TMSAKA013 branch; an entry with this code and a coded value outside the
                    // nine tested ones is ignored.
                    SignalerOgReaktioner_IngenBemaerkninger = true;
                }
                #endregion 2. Børnesundhedsplejerskens oplevelse af barnets signaler og reaktioner

                #region 3. Børnesundhedsplejerskens vurdering af kontakt og samspil med barnet.
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING)
                {
                    // String value of the TMSAKA012 element becomes the remark text of the contact
                    // and interaction section.
                    KontaktOgSamspilBemaerkning = new ArcheTypes.StrSimple(subElem).StringValue;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__ANDET && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006Z")
                {
                    // TMSAKA011 entries are resolved the same way as the signals section, trying
                    // Z, then F down to A until the coded value matches.
                    KontaktOgSamspil_Andet = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__HENVIST && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006F")
                {
                    KontaktOgSamspil_Henvist = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006E")
                {
                    KontaktOgSamspil_SoeskendesReaktioner = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSESMAESSIGE_BEHOV && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006D")
                {
                    KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__AKTIVITETER_EFTER_BARNETS_BEHOV && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006C")
                {
                    KontaktOgSamspil_AktiviteterEfterBarnetsBehov = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006B")
                {
                    KontaktOgSamspil_BarnetsPasningOgPleje = true;
                }
                else if (subElem.ResultType == ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB006A")
                {
                    KontaktOgSamspil_IngenBemaerkninger = true;
                }
                #endregion 3. Børnesundhedsplejerskens vurdering af kontakt og samspil med barnet.

                #region 7. Ernæring og spisning
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING_BEMAERKNING)
                {
                    // String value of the TMSAKA008 element becomes the nutrition remark text.
                    ErnaeringOgSpisningBemaerkning = new ArcheTypes.StrSimple(subElem).StringValue;
                }
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING__ANDET && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB004Z")
                {
                    ErnaeringOgSpisning_Andet = true;
                }
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING__HENVIST && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB004F")
                {
                    ErnaeringOgSpisning_Henvist = true;
                }
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING__SPISER_IKKE_MED_SKE && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB004E")
                {
                    // Sets the auto-property that getJournalInterventionResults reads for the
                    // spoon element, so the pair round-trips.
                    NutritionNotUsingSpoon = true;
                }
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING__DRIKKER_IKKE_AF_KOP && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB004D")
                {
                    ErnaeringOgSpisning_DrikkerIkkeAfKop = true;
                }
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNINGEN && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB004C")
                {
                    ErnaeringOgSpisning_ProblemerMedSpisningen = true;
                }
                else if (subElem.ResultType == ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB004A")
                {
                    ErnaeringOgSpisning_IngenBemaerkninger = true;
                }
                #endregion 7. Ernæring og spisning

                #region 8. U/S og Obs
                else if (subElem.ResultType == ELEM_U_S_OG_OBS_BEMAERKNING)
                {
                    // String value of the TMSAKA006 element becomes the U/S remark text.
                    USOgObsBemaerkning = new ArcheTypes.StrSimple(subElem).StringValue;
                }
                else if (subElem.ResultType == ELEM_US_OG_OBS__HENVIST && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB003B")
                {
                    // TMSAKA005 with coded value TMSAKB003B; TMSAKB003A is handled by the next
                    // branch.
                    UsOgObs_Henvist = true;
                }
                else if (subElem.ResultType == ELEM_US_OG_OBS__INGEN_BEMAERKNINGER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB003A")
                {
                    UsOgObs_IngenBemaerkninger = true;
                }
                #endregion 8. U/S og Obs

                #region 9. Siden sidst
                else if (subElem.ResultType == ELEM_SIDEN_SIDST_BEMAERKNING)
                {
                    // String value of the TMSAKA004 element becomes the since-last-time remark
                    // text.
                    SidenSidstBemaerkning = new ArcheTypes.StrSimple(subElem).StringValue;
                }
                else if (subElem.ResultType == ELEM_SIDEN_SIDST__INGEN_BEMAERKNINGER && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB002A")
                {
                    // Only TMSAKA003 with coded value TMSAKB002A sets this flag.
                    SidenSidst_IngenBemaerkninger = true;
                }
                #endregion 9. Siden sidst

                #region Tilstede ved visitation & Visitationsdato
                else if (subElem.ResultType == ELEM_TILSTEDE_VED_VISITATION_ANDRE && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB001C")
                {
                    // TMSAKA002 entries try C, then B, then A, so each stored presence entry sets
                    // exactly the flag whose coded value it carries.
                    TilstedeVedVisitationAndre = true;
                }
                else if (subElem.ResultType == ELEM_TILSTEDE_VED_VISITATION_FAR && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB001B")
                {
                    TilstedeVedVisitationFar = true;
                }
                else if (subElem.ResultType == ELEM_TILSTEDE_VED_VISITATION_MOR && new ArcheTypes.KlassSimple(subElem).KlassIdValue == "TMSAKB001A")
                {
                    TilstedeVedVisitationMor = true;
                }
                else if (subElem.ResultType == ELEM_VISITATIONSDATO)
                {
                    // Date element read through DateSimple; if several date entries exist, the
                    // last one after sorting wins.
                    Visitationsdato = new ArcheTypes.DateSimple(subElem).DateValue;
                }
                #endregion
            }

            // Marks the freshly loaded state as unchanged, so a following
            // getJournalInterventionResults returns an empty array until hasChanges is set again.
            hasChanges = false;
        }
    }
}
