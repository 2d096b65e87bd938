/*
 * Holds one filled-in journal form as plain fields and converts it to and from the journal's
 * result tree. The form state sits in private fields behind pass-through properties: one free-text
 * remark per section, boolean check boxes and a visit date. getJournalInterventionResults writes
 * that state out as a single parent result of type TMSAI. Its sub-results pair an element code
 * with a text, a class code or a date. setFromResult reads such a tree back by matching each
 * sub-result's element code and, for check boxes, its class code. The inherited hasChanges flag
 * gates output: setFromResult clears it, and getJournalInterventionResults returns nothing while
 * it is false.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema
{
    /// <summary>
    /// Schema for registrering af 2-3 måneders besøg
    /// </summary>
    public class JournalSchemaTwoToThreeMonthVisitDataObject : JournalSchemaDataObject
    {        
        /// <summary>
        /// Result type of the parent result built in getJournalInterventionResults and returned by
        /// GetResultType; the sub-results beneath it use the TMSAIA element codes declared below.
        /// </summary>
        private const String RESULT_TYPE = "TMSAI";

        /// <summary>
        /// Each section has one text element for its remark and one element shared by all its check
        /// boxes, so both flag constants here hold the same value. The two flags are told apart
        /// only by the class code that accompanies them, TMSAIB008B or TMSAIB008A. Those class
        /// codes are written as inline literals in both getJournalInterventionResults and
        /// setFromResult, so a change to one must be made in both places.
        /// </summary>
        private const String ELEM_KONTAKT_MED_BARNET_BEMAERKNING = "TMSAIA016";
        private const String ELEM_KONTAKT_MED_BARNET__HENVIST = "TMSAIA015";
        private const String ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER = "TMSAIA015";

        /// <summary>
        /// All eight check boxes of this section share element TMSAIA013 and differ only by class
        /// code: TMSAIB007A, B, C, D, F, G, H and Z. The remark text goes to its own element,
        /// TMSAIA014.
        /// </summary>
        private const String ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING = "TMSAIA014";
        private const String ELEM_SIGNALER_OG_REAKTIONER__ANDET = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__HENVIST = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__TRIST = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__SOEVN = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__DOEGN_RYTME = "TMSAIA013";
        private const String ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER = "TMSAIA013";

        /// <summary>
        /// Same layout as the section above: seven flags on the shared element TMSAIA011 with class
        /// codes TMSAIB006A to TMSAIB006F and TMSAIB006Z, and the remark on TMSAIA012.
        /// </summary>
        private const String ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING = "TMSAIA012";
        private const String ELEM_KONTAKT_OG_SAMSPIL__ANDET = "TMSAIA011";
        private const String ELEM_KONTAKT_OG_SAMSPIL__HENVIST = "TMSAIA011";
        private const String ELEM_KONTAKT_OG_SAMSPIL__FORSTAAELSE_OG_HANDLING_PAA_SOESKENDES_REAKTIONER = "TMSAIA011";
        private const String ELEM_KONTAKT_OG_SAMSPIL__FORSTAAELSE_OG_HANDLING_PAA_BARNETS_SIGNALER_OG_BEHOV = "TMSAIA011";
        private const String ELEM_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV = "TMSAIA011";
        private const String ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE = "TMSAIA011";
        private const String ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER = "TMSAIA011";

        //"Hvordan har I det i familien lige nu"
        private const String ELEM_MOTHER_MENTAL_CONDITION = "TMSAIA009";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAIB005A";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_SAD = "TMSAIB005B";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_ANXIETY = "TMSAIB005C";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_SLEEP = "TMSAIB005D";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSAIB005E";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_REFERRED = "TMSAIB005F";
        private const String RESULT_MOTHERS_MENTAL_CONDITION_OTHER = "TMSAIB005Z";
        private const String ELEM_MOTHER_MENTAL_CONDITION_COMMENTS = "TMSAIA010";

        private const String ELEM_FATHER_MENTAL_CONDITION = "TMSAIA017";
        private const String RESULT_FATHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAIB009A";
        private const String RESULT_FATHERS_MENTAL_CONDITION_SAD = "TMSAIB009B";
        private const String RESULT_FATHERS_MENTAL_CONDITION_ANXIETY = "TMSAIB009C";
        private const String RESULT_FATHERS_MENTAL_CONDITION_SLEEP = "TMSAIB009D";
        private const String RESULT_FATHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSAIB009E";
        private const String RESULT_FATHERS_MENTAL_CONDITION_REFERRED = "TMSAIB009F";
        private const String RESULT_FATHERS_MENTAL_CONDITION_OTHER = "TMSAIB009Z";
        private const String ELEM_FATHER_MENTAL_CONDITION_COMMENTS = "TMSAIA018";

        /// <summary>
        /// Six flags share TMSAIA007 and are split by class codes TMSAIB004A to TMSAIB004E and
        /// TMSAIB004Z; the remark goes on TMSAIA008.
        /// </summary>
        private const String ELEM_ERNAERING_OG_SPISNING_BEMAERKNING = "TMSAIA008";
        private const String ELEM_ERNAERING_OG_SPISNING__ANDET = "TMSAIA007";
        private const String ELEM_ERNAERING_OG_SPISNING__HENVIST = "TMSAIA007";
        private const String ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING = "TMSAIA007";
        private const String ELEM_ERNAERING_OG_SPISNING__UDELUKKENDE_M_M_E = "TMSAIA007";
        private const String ELEM_ERNAERING_OG_SPISNING__TILSKUD_AF_M_M_E = "TMSAIA007";
        private const String ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER = "TMSAIA007";

        /// <summary>
        /// Two flags on TMSAIA005, told apart by class codes TMSAIB003A and TMSAIB003B; the remark
        /// goes on TMSAIA006.
        /// </summary>
        private const String ELEM_US_OG_OBS_BEMAERKNING = "TMSAIA006";
        private const String ELEM_US_OG_OBS__HENVIST = "TMSAIA005";
        private const String ELEM_US_OG_OBS__INGEN_BEMAERKNINGER = "TMSAIA005";

        /// <summary>
        /// This section has a single flag on its own element, TMSAIA003, with class code
        /// TMSAIB002A, and a remark on TMSAIA004.
        /// </summary>
        private const String ELEM_SIDEN_SIDST_BEMAERKNING = "TMSAIA004";
        private const String ELEM_SIDEN_SIDST_INGEN_BEMAERKNINGER = "TMSAIA003";

        /// <summary>
        /// The three presence flags share TMSAIA002 with class codes TMSAIB001A, B and C, and
        /// unlike the other sections they have no remark element. The visit date is written as a
        /// date sub-result under TMSAIA001.
        /// </summary>
        private const String ELEM_TILSTEDE_VED_VISITATION_ANDRE = "TMSAIA002";
        private const String ELEM_TILSTEDE_VED_VISITATION_FAR = "TMSAIA002";
        private const String ELEM_TILSTEDE_VED_VISITATION_MOR = "TMSAIA002";
        private const String ELEM_VISITATIONSDATO = "TMSAIA001";


        #region Elements

        /// <summary>
        /// Form state. String fields hold remarks and stay null until set or loaded; a null remark
        /// is still handed to StrSimple on output. Boolean fields are check boxes that default to
        /// false and are written out only when true.
        /// </summary>
        private String _kontaktMedBarnetBemaerkning;
        private Boolean _kontaktMedBarnet_Henvist;
        private Boolean _kontaktMedBarnet_IngenBemaerkninger;

        private String _signalerOgReaktionerBemaerkning;
        private Boolean _signalerOgReaktioner_Andet;
        private Boolean _signalerOgReaktioner_Henvist;
        private Boolean _signalerOgReaktioner_Trist;
        private Boolean _signalerOgReaktioner_Pirrelig;
        private Boolean _signalerOgReaktioner_UroGraad;
        private Boolean _signalerOgReaktioner_Soevn;
        private Boolean _signalerOgReaktioner_DoegnRytme;
        private Boolean _signalerOgReaktioner_IngenBemaerkninger;

        private String _kontaktOgSamspilBemaerkning;
        private Boolean _kontaktOgSamspil_Andet;
        private Boolean _kontaktOgSamspil_Henvist;
        private Boolean _kontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner;
        private Boolean _kontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov;
        private Boolean _kontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov;
        private Boolean _kontaktOgSamspil_BarnetsPasningOgPleje;
        private Boolean _kontaktOgSamspil_IngenBemaerkninger;

        private String _ernaeringOgSpisningBemaerkning;
        private Boolean _ernaeringOgSpisning_Andet;
        private Boolean _ernaeringOgSpisning_Henvist;
        private Boolean _ernaeringOgSpisning_ProblemerMedSpisning;
        private Boolean _ernaeringOgSpisning_UdelukkendeMME;
        private Boolean _ernaeringOgSpisning_TilskudAfMME;
        private Boolean _ernaeringOgSpisning_IngenBemaerkninger;

        private String _usOgObsBemaerkning;
        private Boolean _usOgObs_Henvist;
        private Boolean _usOgObs_IngenBemaerkninger;

        private String _sidenSidstBemaerkning;
        private Boolean _sidenSidstIngenBemaerkninger;

        private Boolean _tilstedeVedVisitationAndre;
        private Boolean _tilstedeVedVisitationFar;
        private Boolean _tilstedeVedVisitationMor;

        /// <summary>
        /// Defaults to DateTime.MinValue until it is set or loaded. Because the date sub-result is
        /// always written, an unset date is passed to DateSimple as that value.
        /// </summary>
        private DateTime _visitationsdato;

        #endregion

        /// <summary>
        /// Supplies the parent result type to the base class. It is the same code that
        /// getJournalInterventionResults stamps on its parent result.
        /// </summary>
        protected override String GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// Fixed display title, also built into the exception messages of Documented and
        /// DocumentedBy.
        /// </summary>
        public String SchemaTitel
        {
            get
            {
                return "2-3 måneders besøg";
            }
        }

        /// <summary>
        /// Reads the documented date from the inherited Header. When no header is attached it
        /// throws a plain System.Exception instead of returning a default, so a header must be
        /// attached before this is read.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception(SchemaTitel + " schema selected does not have a header associated.");
                }

                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// Uses the same guard as Documented and returns the header's DocumentedBy value as an int.
        /// </summary>
        public int DocumentedBy
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception(SchemaTitel + " schema selected does not ahve a header associated.");
                }

                return Header.DocumentedBy;
            }
        }

        #region Properties

        /// <summary>
        /// Pass-through properties with no validation of their own. The setters do not touch
        /// hasChanges, and no property checks the other flags of its section.
        /// </summary>
        public String KontaktMedBarnetBemaerkning
        {
            get { return _kontaktMedBarnetBemaerkning; }
            set { _kontaktMedBarnetBemaerkning = value; }
        }

        public Boolean KontaktMedBarnet_Henvist
        {
            get { return _kontaktMedBarnet_Henvist; }
            set { _kontaktMedBarnet_Henvist = value; }
        }

        public Boolean KontaktMedBarnet_IngenBemaerkninger
        {
            get { return _kontaktMedBarnet_IngenBemaerkninger; }
            set { _kontaktMedBarnet_IngenBemaerkninger = value; }
        }

        /// <summary>
        /// Written under TMSAIA014 and read back from it. Each other remark property works the same
        /// way with its own section's text element.
        /// </summary>
        public String SignalerOgReaktionerBemaerkning
        {
            get { return _signalerOgReaktionerBemaerkning; }
            set { _signalerOgReaktionerBemaerkning = value; }
        }

        public Boolean SignalerOgReaktioner_Andet
        {
            get { return _signalerOgReaktioner_Andet; }
            set { _signalerOgReaktioner_Andet = value; }
        }

        public Boolean SignalerOgReaktioner_Henvist
        {
            get { return _signalerOgReaktioner_Henvist; }
            set { _signalerOgReaktioner_Henvist = value; }
        }

        public Boolean SignalerOgReaktioner_Trist
        {
            get { return _signalerOgReaktioner_Trist; }
            set { _signalerOgReaktioner_Trist = value; }
        }

        public Boolean SignalerOgReaktioner_Pirrelig
        {
            get { return _signalerOgReaktioner_Pirrelig; }
            set { _signalerOgReaktioner_Pirrelig = value; }
        }

        public Boolean SignalerOgReaktioner_UroGraad
        {
            get { return _signalerOgReaktioner_UroGraad;}
            set { _signalerOgReaktioner_UroGraad = value; }
        }
        
        public Boolean SignalerOgReaktioner_Soevn
        {
            get { return _signalerOgReaktioner_Soevn; }
            set { _signalerOgReaktioner_Soevn = value; }
        }

        public Boolean SignalerOgReaktioner_DoegnRytme
        {
            get { return _signalerOgReaktioner_DoegnRytme; }
            set { _signalerOgReaktioner_DoegnRytme = value; }
        }
        
        /// <summary>
        /// Nothing stops this flag and the section's other flags from all being true at once; each
        /// true flag becomes its own sub-result under TMSAIA013.
        /// </summary>
        public Boolean SignalerOgReaktioner_IngenBemaerkninger
        {
            get { return _signalerOgReaktioner_IngenBemaerkninger; }
            set { _signalerOgReaktioner_IngenBemaerkninger = value; }
        }

        public String KontaktOgSamspilBemaerkning
        {
            get { return _kontaktOgSamspilBemaerkning; }
            set { _kontaktOgSamspilBemaerkning = value; }
        }

        public Boolean KontaktOgSamspil_Andet
        {
            get { return _kontaktOgSamspil_Andet; }
            set { _kontaktOgSamspil_Andet = value; }
        }

        public Boolean KontaktOgSamspil_Henvist
        {
            get { return _kontaktOgSamspil_Henvist; }
            set { _kontaktOgSamspil_Henvist = value; }
        }

        public Boolean KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner
        {
            get { return _kontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner; }
            set { _kontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner = value; }
        }

        public Boolean KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov
        {
            get { return _kontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov; }
            set { _kontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov = value; }
        }

        public Boolean KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov
        {
            get { return _kontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov; }
            set { _kontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov = value; }
        }

        public Boolean KontaktOgSamspil_BarnetsPasningOgPleje
        {
            get { return _kontaktOgSamspil_BarnetsPasningOgPleje; }
            set { _kontaktOgSamspil_BarnetsPasningOgPleje = value; }
        }

        public Boolean KontaktOgSamspil_IngenBemaerkninger
        {
            get { return _kontaktOgSamspil_IngenBemaerkninger; }
            set { _kontaktOgSamspil_IngenBemaerkninger = value; }
        }

        public String ErnaeringOgSpisningBemaerkning
        {
            get { return _ernaeringOgSpisningBemaerkning; }
            set { _ernaeringOgSpisningBemaerkning = value; }
        }

        public Boolean ErnaeringOgSpisning_Andet
        {
            get { return _ernaeringOgSpisning_Andet; }
            set { _ernaeringOgSpisning_Andet = value; }
        }

        public Boolean ErnaeringOgSpisning_Henvist
        {
            get { return _ernaeringOgSpisning_Henvist; }
            set { _ernaeringOgSpisning_Henvist = value; }
        }

        public Boolean ErnaeringOgSpisning_ProblemerMedSpisning
        {
            get { return _ernaeringOgSpisning_ProblemerMedSpisning; }
            set { _ernaeringOgSpisning_ProblemerMedSpisning = value; }
        }

        public Boolean ErnaeringOgSpisning_UdelukkendeMME
        {
            get { return _ernaeringOgSpisning_UdelukkendeMME; }
            set { _ernaeringOgSpisning_UdelukkendeMME = value; }
        }

        public Boolean ErnaeringOgSpisning_TilskudAfMME
        {
            get { return _ernaeringOgSpisning_TilskudAfMME; }
            set { _ernaeringOgSpisning_TilskudAfMME = value; }
        }

        public Boolean ErnaeringOgSpisning_IngenBemaerkninger
        {
            get { return _ernaeringOgSpisning_IngenBemaerkninger; }
            set { _ernaeringOgSpisning_IngenBemaerkninger = value; }
        }

        public String UsOgObsBemaerkning
        {
            get { return _usOgObsBemaerkning; }
            set { _usOgObsBemaerkning = value; }
        }

        public Boolean UsOgObs_Henvist
        {
            get { return _usOgObs_Henvist; }
            set { _usOgObs_Henvist = value; }
        }

        public Boolean UsOgObs_IngenBemaerkninger
        {
            get { return _usOgObs_IngenBemaerkninger; }
            set { _usOgObs_IngenBemaerkninger = value; }
        }

        public String SidenSidstBemaerkning
        {
            get { return _sidenSidstBemaerkning; }
            set { _sidenSidstBemaerkning = value; }
        }

        public Boolean SidenSidstIngenBemaerkninger
        {
            get { return _sidenSidstIngenBemaerkninger; }
            set { _sidenSidstIngenBemaerkninger = value; }
        }

        /// <summary>
        /// The three presence flags are independent: any combination, including none, is written
        /// and read back.
        /// </summary>
        public Boolean TilstedeVedVisitationAndre
        {
            get { return _tilstedeVedVisitationAndre; }
            set { _tilstedeVedVisitationAndre = value; }
        }

        public Boolean TilstedeVedVisitationFar
        {
            get { return _tilstedeVedVisitationFar; }
            set { _tilstedeVedVisitationFar = value; }
        }

        public Boolean TilstedeVedVisitationMor
        {
            get { return _tilstedeVedVisitationMor; }
            set { _tilstedeVedVisitationMor = value; }
        }

        /// <summary>
        /// The visit date of the form; see the field note above on its default value.
        /// </summary>
        public DateTime Visitationsdato
        {
            get { return _visitationsdato; }
            set { _visitationsdato = value; }
        }

        #endregion

        /// <summary>
        /// Builds output only when hasChanges is true, returning a one-element array that holds the
        /// parent result; otherwise it returns an empty array. Every section's remark and the date
        /// are always added, while each flag adds a sub-result only when true. The parent therefore
        /// holds between 7 and 36 sub-results: 6 remarks plus the date, plus up to 29 flags.
        /// Sub-results are added section by section in a fixed order.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            // hasChanges is inherited. Within this class it is only ever cleared, at the end of
            // setFromResult.
            if (hasChanges)
            {
                // A new parent object and a new SubResults list are created on every call, so
                // repeated calls do not accumulate sub-results.
                JournalInterventionResultObject outputResult = new JournalInterventionResultObject();
                outputResult.ResultType = RESULT_TYPE;
                outputResult.SubResults = new List<JournalInterventionResultObject>();

                //Kontakt med barnet
                outputResult.SubResults.Add(new StrSimple(ELEM_KONTAKT_MED_BARNET_BEMAERKNING, this.KontaktMedBarnetBemaerkning).Result);

                // Flags that share an element code are distinguished only by the literal class
                // code passed to KlassSimple. setFromResult compares against the same literals, so
                // both methods must be changed together.
                if (this.KontaktMedBarnet_Henvist)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_MED_BARNET__HENVIST, "TMSAIB008B").Result);
                }
                
                // Both flags of this section can be true together. In that case two sub-results
                // with the same element code, TMSAIA015, are added, one for each class code.
                if (this.KontaktMedBarnet_IngenBemaerkninger)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER, "TMSAIB008A").Result);
                }

                //Signaler og reaktioner
                outputResult.SubResults.Add(new StrSimple(ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING, this.SignalerOgReaktionerBemaerkning).Result);

                // Worked example: with only Trist and Soevn true, this section adds three
                // sub-results in this order: the remark under TMSAIA014, then TMSAIA013 with
                // TMSAIB007G, then TMSAIA013 with TMSAIB007C.
                if (this.SignalerOgReaktioner_Andet)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__ANDET, "TMSAIB007Z").Result);
                }

                if (this.SignalerOgReaktioner_Henvist)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__HENVIST, "TMSAIB007H").Result);
                }

                if (this.SignalerOgReaktioner_Trist)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__TRIST, "TMSAIB007G").Result);
                }

                if (this.SignalerOgReaktioner_Pirrelig)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG, "TMSAIB007F").Result);
                }

                if (this.SignalerOgReaktioner_UroGraad)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD, "TMSAIB007D").Result);
                }

                if (this.SignalerOgReaktioner_Soevn)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__SOEVN, "TMSAIB007C").Result);
                }

                if (this.SignalerOgReaktioner_DoegnRytme)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__DOEGN_RYTME, "TMSAIB007B").Result);
                }

                if (this.SignalerOgReaktioner_IngenBemaerkninger)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER, "TMSAIB007A").Result);
                }

                //Kontakt og samspil
                outputResult.SubResults.Add(new StrSimple(ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING, this.KontaktOgSamspilBemaerkning).Result);

                // Flags in this section are written from class code Z down to A. setFromResult
                // does not depend on that order, because it matches each sub-result on its own.
                if (this.KontaktOgSamspil_Andet)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__ANDET, "TMSAIB006Z").Result);
                }

                if (this.KontaktOgSamspil_Henvist)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__HENVIST, "TMSAIB006F").Result);
                }

                if (this.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__FORSTAAELSE_OG_HANDLING_PAA_SOESKENDES_REAKTIONER, "TMSAIB006E").Result);
                }

                if (this.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__FORSTAAELSE_OG_HANDLING_PAA_BARNETS_SIGNALER_OG_BEHOV, "TMSAIB006D").Result);
                }

                if (this.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV, "TMSAIB006C").Result);
                }

                if (this.KontaktOgSamspil_BarnetsPasningOgPleje)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE, "TMSAIB006B").Result);
                }

                if (this.KontaktOgSamspil_IngenBemaerkninger)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER, "TMSAIB006A").Result);
                }

                //Ernæring og spisning
                outputResult.SubResults.Add(new StrSimple(ELEM_ERNAERING_OG_SPISNING_BEMAERKNING, this.ErnaeringOgSpisningBemaerkning).Result);

                // With no flags true, this section still contributes its remark sub-result under
                // TMSAIA008, even when the remark is null.
                if (this.ErnaeringOgSpisning_Andet)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_ERNAERING_OG_SPISNING__ANDET, "TMSAIB004Z").Result);
                }

                if (this.ErnaeringOgSpisning_Henvist)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_ERNAERING_OG_SPISNING__HENVIST, "TMSAIB004E").Result);
                }

                if (this.ErnaeringOgSpisning_ProblemerMedSpisning)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING, "TMSAIB004D").Result);
                }

                if (this.ErnaeringOgSpisning_UdelukkendeMME)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_ERNAERING_OG_SPISNING__UDELUKKENDE_M_M_E, "TMSAIB004C").Result);
                }

                if (this.ErnaeringOgSpisning_TilskudAfMME)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_ERNAERING_OG_SPISNING__TILSKUD_AF_M_M_E, "TMSAIB004B").Result);
                }

                if (this.ErnaeringOgSpisning_IngenBemaerkninger)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER, "TMSAIB004A").Result);
                }

                //U/s og obs
                outputResult.SubResults.Add(new StrSimple(ELEM_US_OG_OBS_BEMAERKNING, this.UsOgObsBemaerkning).Result);

                // This section adds between one and three sub-results: its remark always, and each
                // of its two flags when true.
                if (this.UsOgObs_Henvist)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_US_OG_OBS__HENVIST, "TMSAIB003B").Result);
                }

                if (this.UsOgObs_IngenBemaerkninger)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_US_OG_OBS__INGEN_BEMAERKNINGER, "TMSAIB003A").Result);
                }

                //Siden sidst
                outputResult.SubResults.Add(new StrSimple(ELEM_SIDEN_SIDST_BEMAERKNING, this.SidenSidstBemaerkning).Result);

                // The only flag of this section uses element TMSAIA003, which no other flag
                // shares.
                if (this.SidenSidstIngenBemaerkninger)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_SIDEN_SIDST_INGEN_BEMAERKNINGER, "TMSAIB002A").Result);
                }

                //Tilstede ved visitation er
                if (this.TilstedeVedVisitationAndre)
                {
                    // Presence flags have no remark element, so this block adds at most three
                    // sub-results and possibly none.
                    outputResult.SubResults.Add(new KlassSimple(ELEM_TILSTEDE_VED_VISITATION_ANDRE, "TMSAIB001C").Result);
                }

                if (this.TilstedeVedVisitationFar)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_TILSTEDE_VED_VISITATION_FAR, "TMSAIB001B").Result);
                }

                if (this.TilstedeVedVisitationMor)
                {
                    outputResult.SubResults.Add(new KlassSimple(ELEM_TILSTEDE_VED_VISITATION_MOR, "TMSAIB001A").Result);
                }

                //Visitationsdato
                outputResult.SubResults.Add(new DateSimple(ELEM_VISITATIONSDATO, this.Visitationsdato).Result);

                // The date sub-result added just above is always the last entry. The parent is
                // wrapped in a one-element array because the override returns an array.
                var returnVal = new JournalInterventionResultObject[1];
                returnVal[0] = outputResult;
                return returnVal;
            }

            // An empty array, not null, is returned when hasChanges is false, so callers can
            // iterate the result without a null check.
            return new JournalInterventionResultObject[0];
        }

        /// <summary>
        /// Loads the form from the first array element only; any further elements are ignored. An
        /// empty array throws IndexOutOfRangeException when JIRO[0] is read, and a null SubResults
        /// list fails at the Sort call. Sub-results that match no branch are skipped without error.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            var subResults = JIRO[0].SubResults;
            // List.Sort reorders the caller's list in place, so the order of JIRO[0].SubResults is
            // changed by this call.
            subResults.Sort(new InterventionResultSorter());

            // Each sub-result is matched on its element code; flag elements are also matched on
            // their class code. Because of the &&, a KlassSimple is built only after the element
            // code has matched.
            foreach (var jiro in subResults)
            {
                // Each remark has its own element code, so the code alone selects the remark. If
                // two sub-results carry the same remark code, the later one in sorted order
                // overwrites the earlier.
                if (jiro.ResultType == ELEM_KONTAKT_MED_BARNET_BEMAERKNING) 
                {
                    this.KontaktMedBarnetBemaerkning = new StrSimple(jiro).StringValue;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_MED_BARNET__HENVIST && new KlassSimple(jiro).KlassIdValue == "TMSAIB008B")
                {
                    // Flags are only ever set to true here. A flag with no matching sub-result
                    // keeps the value it had before the call, so loading into an object whose
                    // flags are already set does not clear them.
                    this.KontaktMedBarnet_Henvist = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER && new KlassSimple(jiro).KlassIdValue == "TMSAIB008A")
                {
                    // Worked example: a sub-result with element TMSAIA015 and class code
                    // TMSAIB008A fails the class check of the branch above, falls through, and is
                    // caught here.
                    this.KontaktMedBarnet_IngenBemaerkninger = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING)
                {
                    // The branch order differs from the output order. Every element and class code
                    // pair is unique, so the order only affects which branch is tried first, not
                    // which property ends up set.
                    this.KontaktOgSamspilBemaerkning = new StrSimple(jiro).StringValue;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__ANDET && new KlassSimple(jiro).KlassIdValue == "TMSAIB006Z")
                {
                    this.KontaktOgSamspil_Andet = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__HENVIST && new KlassSimple(jiro).KlassIdValue == "TMSAIB006F")
                {
                    this.KontaktOgSamspil_Henvist = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__FORSTAAELSE_OG_HANDLING_PAA_SOESKENDES_REAKTIONER && new KlassSimple(jiro).KlassIdValue == "TMSAIB006E")
                {
                    this.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__FORSTAAELSE_OG_HANDLING_PAA_BARNETS_SIGNALER_OG_BEHOV && new KlassSimple(jiro).KlassIdValue == "TMSAIB006D")
                {
                    this.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV && new KlassSimple(jiro).KlassIdValue == "TMSAIB006C")
                {
                    this.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE && new KlassSimple(jiro).KlassIdValue == "TMSAIB006B")
                {
                    this.KontaktOgSamspil_BarnetsPasningOgPleje = true;
                }
                else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER && new KlassSimple(jiro).KlassIdValue == "TMSAIB006A")
                {
                    this.KontaktOgSamspil_IngenBemaerkninger = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING)
                {
                    // The remark for this section is read from TMSAIA014, matching the element it
                    // was written under on output.
                    this.SignalerOgReaktionerBemaerkning = new StrSimple(jiro).StringValue;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__ANDET && new KlassSimple(jiro).KlassIdValue == "TMSAIB007Z")
                {
                    this.SignalerOgReaktioner_Andet = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__HENVIST && new KlassSimple(jiro).KlassIdValue == "TMSAIB007H")
                {
                    this.SignalerOgReaktioner_Henvist = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__TRIST && new KlassSimple(jiro).KlassIdValue == "TMSAIB007G")
                {
                    this.SignalerOgReaktioner_Trist = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG && new KlassSimple(jiro).KlassIdValue == "TMSAIB007F")
                {
                    this.SignalerOgReaktioner_Pirrelig = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD && new KlassSimple(jiro).KlassIdValue == "TMSAIB007D")
                {
                    this.SignalerOgReaktioner_UroGraad = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__SOEVN && new KlassSimple(jiro).KlassIdValue == "TMSAIB007C")
                {
                    this.SignalerOgReaktioner_Soevn = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__DOEGN_RYTME && new KlassSimple(jiro).KlassIdValue == "TMSAIB007B")
                {
                    this.SignalerOgReaktioner_DoegnRytme = true;
                }
                else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER && new KlassSimple(jiro).KlassIdValue == "TMSAIB007A")
                {
                    this.SignalerOgReaktioner_IngenBemaerkninger = true;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING_BEMAERKNING)
                {
                    // Reads the remark for this section from TMSAIA008; its flags are handled by
                    // the branches that follow.
                    this.ErnaeringOgSpisningBemaerkning = new StrSimple(jiro).StringValue;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__ANDET && new KlassSimple(jiro).KlassIdValue == "TMSAIB004Z")
                {
                    this.ErnaeringOgSpisning_Andet = true;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__HENVIST && new KlassSimple(jiro).KlassIdValue == "TMSAIB004E")
                {
                    this.ErnaeringOgSpisning_Henvist = true;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING && new KlassSimple(jiro).KlassIdValue == "TMSAIB004D")
                {
                    this.ErnaeringOgSpisning_ProblemerMedSpisning = true;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__UDELUKKENDE_M_M_E && new KlassSimple(jiro).KlassIdValue == "TMSAIB004C")
                {
                    this.ErnaeringOgSpisning_UdelukkendeMME = true;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__TILSKUD_AF_M_M_E && new KlassSimple(jiro).KlassIdValue == "TMSAIB004B")
                {
                    this.ErnaeringOgSpisning_TilskudAfMME = true;
                }
                else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER && new KlassSimple(jiro).KlassIdValue == "TMSAIB004A")
                {
                    this.ErnaeringOgSpisning_IngenBemaerkninger = true;
                }
                else if (jiro.ResultType == ELEM_US_OG_OBS_BEMAERKNING)
                {
                    // Reads the remark for this section from TMSAIA006.
                    this.UsOgObsBemaerkning = new StrSimple(jiro).StringValue;
                }
                else if (jiro.ResultType == ELEM_US_OG_OBS__HENVIST && new KlassSimple(jiro).KlassIdValue == "TMSAIB003B")
                {
                    this.UsOgObs_Henvist = true;
                }
                else if (jiro.ResultType == ELEM_US_OG_OBS__INGEN_BEMAERKNINGER && new KlassSimple(jiro).KlassIdValue == "TMSAIB003A")
                {
                    this.UsOgObs_IngenBemaerkninger = true;
                }
                else if (jiro.ResultType == ELEM_SIDEN_SIDST_BEMAERKNING)
                {
                    // Reads the remark for this section from TMSAIA004. Its single flag has its
                    // own element, checked in the next branch.
                    this.SidenSidstBemaerkning = new StrSimple(jiro).StringValue;
                }
                else if (jiro.ResultType == ELEM_SIDEN_SIDST_INGEN_BEMAERKNINGER && new KlassSimple(jiro).KlassIdValue == "TMSAIB002A")
                { 
                    this.SidenSidstIngenBemaerkninger = true;
                }
                else if (jiro.ResultType == ELEM_TILSTEDE_VED_VISITATION_ANDRE && new KlassSimple(jiro).KlassIdValue == "TMSAIB001C")
                {
                    // The three presence branches share element TMSAIA002, so each of them needs
                    // its class code check to set the right flag.
                    this.TilstedeVedVisitationAndre = true;
                }
                else if (jiro.ResultType == ELEM_TILSTEDE_VED_VISITATION_FAR && new KlassSimple(jiro).KlassIdValue == "TMSAIB001B")
                {
                    this.TilstedeVedVisitationFar = true;
                }
                else if (jiro.ResultType == ELEM_TILSTEDE_VED_VISITATION_MOR && new KlassSimple(jiro).KlassIdValue == "TMSAIB001A")
                {
                    this.TilstedeVedVisitationMor = true;
                }
                else if (jiro.ResultType == ELEM_VISITATIONSDATO)
                {
                    // The date is read through DateSimple. Without a TMSAIA001 sub-result,
                    // Visitationsdato keeps its previous value.
                    this.Visitationsdato = new DateSimple(jiro).DateValue;
                }
            }

            // Clearing hasChanges last marks the loaded state as unchanged, so an immediate
            // getJournalInterventionResults call returns an empty array. If parsing a sub-result
            // throws, this line is not reached and hasChanges keeps its earlier value.
            hasChanges = false;
        }
    }
}
