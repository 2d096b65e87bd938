/*
 * Holds the findings of one orthodontic examination schema as nullable fields and converts them to
 * and from journal result entries keyed by string result-type codes. prepareForSave goes through
 * the properties in a fixed order and, for each non-null finding it covers, passes addValue a
 * result built by StrSimple, BinarySimple or KlassSimple; numbers are written as text.
 * setFromResult does the reverse: it sorts the stored sub-results, switches on each entry's
 * ResultType and parses it back into the matching property, building each classified item from a
 * klass entry and an optional note entry. Static range properties filter a symbol list loaded
 * once, and prepareForSave may run only once per instance.
 */
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Orto
{
    /// <summary>
    /// An instance is filled in one of two ways: set its properties and then call prepareForSave
    /// once, or call setFromResult to load saved entries into the properties. All instances share
    /// the static symbol data. The only per-instance state is the finding fields and the save flag.
    /// </summary>
    public class OrtoSchemaDataObject : ResultItem
    {
        /// <summary>
        /// Set to true at the end of prepareForSave and never cleared in this class, so one
        /// instance can produce result entries only once. setFromResult neither reads nor resets
        /// it, so loading values into an instance that has already been prepared still leaves
        /// saving blocked.
        /// </summary>
        private bool dataPreparedForSave = false;

        #region ARCHETYPES
            //STR ARCHETYPES
                private const string ELEM_ORTO_ANAMNESE         = "TMTDCA083";
                /// <summary>
                /// Result-type codes for the simple findings. Each code is the key that
                /// prepareForSave passes to StrSimple, BinarySimple or KlassSimple, and it is also
                /// the case label that setFromResult matches, so the two uses must stay identical.
                /// Because these constants are switch case labels, two of them with the same text
                /// stop the class from compiling. Changing a value means entries already stored
                /// under the old text no longer match any case.
                /// </summary>
                private const string ELEM_ORTO_MORFOLOGI        = "TMTDCA010";
                private const string ELEM_ORTO_ANALYSE          = "TMTDCA084";
                private const string ELEM_ORTO_VÆKST            = "TMTDCA002";
                private const string ELEM_ORTO_PRÆDIKTION       = "TMTDCA085";
                private const string ELEM_ORTO_SERIE            = "TMTDCA125";
                private const string ELEM_DENTITION_D           = "TMTDCA086";
                private const string ELEM_DENTITION_M           = "TMTDCA087";
                private const string ELEM_DENTITION_AFVIGELSER  = "TMTDCA088";
                private const string ELEM_DENTITION_APLASI      = "TMTDCA124";
                /// <summary>
                /// Unlike the text codes around it, this code is written through KlassSimple with a
                /// selected klass id. Its free-text note is stored under a separate code,
                /// RESULT_ECTOPI_NOTE, which is declared with the classification constants further
                /// down.
                /// </summary>
                private const string ELEM_DENTITION_EKTOPI      = "TMTDCA004";
                private const string ELEM_DENTITION_INVERTERING = "TMTDCA048";
                /// <summary>
                /// The four sagittal codes and the two vertical occlusion codes in this block are
                /// classified items like the ectopy code. Each stores a klass id, and each note is
                /// stored under one of the RESULT_SAG or RESULT_OKKL_VERT note codes declared
                /// further down.
                /// </summary>
                private const string ELEM_OKKLUSION_OKKLSAG6H   = "TMTDCA037";
                private const string ELEM_OKKLUSION_OKKLSAG3H   = "TMTDCA039";
                private const string ELEM_OKKLUSION_OKKLVERTH   = "TMTDCA089";
                /// <summary>
                /// KBH and SBH, and their V counterparts, are written as binary results. The TEXT
                /// codes beside them hold free text. Flag and text are separate entries, so either
                /// one can be saved without the other.
                /// </summary>
                private const string ELEM_OKKLUSION_KBH         = "TMTDCA091";
                private const string ELEM_OKKLUSION_SBH         = "TMTDCA093";
                private const string ELEM_OKKLUSION_TEXTKBH     = "TMTDCA095";
                private const string ELEM_OKKLUSION_TEXTSBH     = "TMTDCA097";
                /// <summary>
                /// These four codes hold measurements kept as double? in memory. They are stored as
                /// the string from double.ToString and read back with double.Parse, so whatever is
                /// stored under them must stay parseable as a number.
                /// </summary>
                private const string ELEM_OKKLUSION_HOB1P       = "TMTDCA030";
                private const string ELEM_OKKLUSION_VOB1P       = "TMTDCA032";
                private const string ELEM_OKKLUSION_HOBP1       = "TMTDCA031";
                private const string ELEM_OKKLUSION_VOBP1       = "TMTDCA033";
                private const string ELEM_OKKLUSION_OKKLSAG6V   = "TMTDCA038";
                private const string ELEM_OKKLUSION_OKKLSAG3V   = "TMTDCA040";
                private const string ELEM_OKKLUSION_OKKLVERTV   = "TMTDCA090";
                private const string ELEM_OKKLUSION_KBV         = "TMTDCA092";
                private const string ELEM_OKKLUSION_SBV         = "TMTDCA094";
                private const string ELEM_OKKLUSION_TEXTKBV     = "TMTDCA096";
                private const string ELEM_OKKLUSION_TEXTSBV     = "TMTDCA098";
                private const string ELEM_OKKLUSION_FORHOLDNOTE = "TMTDCA101";
                /// <summary>
                /// The two midline codes hold whole numbers. They are written via int?.ToString and
                /// read back with int.Parse, unlike the double measurements around them.
                /// </summary>
                private const string ELEM_OKKLUSION_MIDTLINIE_OK = "TMTDCA099";
                private const string ELEM_OKKLUSION_MIDTLINIE_UK = "TMTDCA100";
                private const string ELEM_PLADSFORHOLD_DIASTEMA = "TMTDCA050";
                private const string ELEM_PLADSFORHOLD_SPEESKKURVE = "TMTDCA059";
                private const string ELEM_PLADSFORHOLD_PLADSOKHØJRE = "TMTDCA102";
                private const string ELEM_PLADSFORHOLD_PLADSUKHØJRE = "TMTDCA105";
                private const string ELEM_PLADSFORHOLD_PLADSOKFRONT = "TMTDCA103";
                private const string ELEM_PLADSFORHOLD_PLADSUKFRONT = "TMTDCA106";
                private const string ELEM_PLADSFORHOLD_PLADSOKVENSTRE = "TMTDCA104";
                private const string ELEM_PLADSFORHOLD_PLADSUKVENSTRE = "TMTDCA107";
                /// <summary>
                /// Twelve Bolton codes, each paired with the property that has the same suffix.
                /// Each value is a double written and read as text, the same way as the other
                /// measurements.
                /// </summary>
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3H_OK = "TMTDCA108";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2H_OK = "TMTDCA109";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1H_OK = "TMTDCA110";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1V_OK = "TMTDCA111";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2V_OK = "TMTDCA112";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3V_OK = "TMTDCA113";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3H_UK = "TMTDCA114";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2H_UK = "TMTDCA115";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1H_UK = "TMTDCA116";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1V_UK = "TMTDCA117";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2V_UK = "TMTDCA118";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3V_UK = "TMTDCA119";
                private const string ELEM_PLADSFORHOLD_PLADSFORHOLD_NOTE = "TMTDCA060";
                private const string ELEM_FUNKT_PROFILE         = "TMTDCA061";
                private const string ELEM_FUNKT_LIP             = "TMTDCA121";
                private const string ELEM_FUNKT_ANSIGTSHØJDE    = "TMTDCA062";
                private const string ELEM_FUNKT_LÆBELUKKE       = "TMTDCA066";
                private const string ELEM_FUNKT_VERTICALINSICIVRELATION = "TMTDCA122";
                private const string ELEM_FUNKT_LEADING         = "TMTDCA120";
                private const string ELEM_FUNKT_LINE            = "TMTDCA063";
                private const string ELEM_FUNKT_LÆBEFANG        = "TMTDCA067";
                private const string ELEM_FUNKT_TMJ             = "TMTDCA074";
                private const string ELEM_FUNKT_TONGUEFUNCTION  = "TMTDCA137";
                private const string ELEM_FUNKT_NASOLAB         = "TMTDCA064";
                private const string ELEM_FUNKT_LÆBETRAPPE      = "TMTDCA068";
                private const string ELEM_FUNKT_MENTALIS        = "TMTDCA065";
                private const string ELEM_FUNKT_ASYMMETRI       = "TMTDCA123";
                private const string ELEM_FUNKT_VANERSYNKNING   = "TMTDCA070";
                private const string ELEM_FUNKT_FUNKTIONANDET   = "TMTDCA069";
                /// <summary>
                /// The codes from here to the end of the block are handled like those above.
                /// Diagnosis, risk, plan and Epikrise values are text written through StrSimple.
                /// The indication codes are binary, except for the two text entries
                /// PSYKOSOCIALTEKST and SÆRLIGEFORHOLD.
                /// </summary>
                private const string ELEM_DIAGNOSER_DIAGNOSE    = "TMTDCAB002";
                private const string ELEM_INDIKATION_BICARIES   = "TMTDCAB003";
                private const string ELEM_INDIKATION_BIPARADONT = "TMTDCAB004";
                private const string ELEM_INDIKATION_BITRAUME   = "TMTDCAB005";
                private const string ELEM_INDIKATION_EXSLID     = "TMTDCAB006";
                private const string ELEM_INDIKATION_RODRESORP  = "TMTDCAB007";
                private const string ELEM_INDIKATION_SMERTERKÆBELED = "TMTDCAB008";
                private const string ELEM_INDIKATION_TYGGEBESVÆR = "TMTDCAB009";
                private const string ELEM_INDIKATION_TALEFEJL    = "TMTDCAB010";
                private const string ELEM_INDIKATION_PSYKOSOCIAL = "TMTDCAB011";
                private const string ELEM_INDIKATION_PSYKOSOCIALTEKST = "TMTDCAB026";
                private const string ELEM_INDIKATION_FREMADVANDOKFRONT = "TMTDCAB012";
                private const string ELEM_INDIKATION_SENUDVIKLING = "TMTDCAB013";
                private const string ELEM_INDIKATION_SKÆVKÆBE     = "TMTDCAB014";
                private const string ELEM_INDIKATION_SÆRLIGEFORHOLD = "TMTDCAB027";
                private const string ELEM_RICISI_BRRRVURDERING   = "TMTDCAB015";
                private const string ELEM_RICISI_BRESVURDERING   = "TMTDCAB018";
                private const string ELEM_RICISI_BRPNOBS         = "TMTDCAB021";
                private const string ELEM_RICISI_BRRROBS         = "TMTDCAB016";
                private const string ELEM_RICISI_BRESOBS         = "TMTDCAB019";
                private const string ELEM_RICISI_BRRRFORHOLD     = "TMTDCAB017";
                private const string ELEM_RICISI_BRESMH          = "TMTDCAB020";
                private const string ELEM_RICISI_PHASEGOAL       = "TMTDCAB022";
                private const string ELEM_PLAN_PROGNOSE          = "TMTDCAB025";
                private const string ELEM_PLAN_EVALUERING        = "TMTDCAB028";
                private const string ELEM_EPIKRISE_EPIKRISE      = "TMTDCAB029";
                
            //KlASS ARCHETYPES
                private const string OUTCOME_ECTOPI              = "TMTDCBC";
                /// <summary>
                /// Each classified item that can carry a free-text note has two public codes. The
                /// OUTCOME_*_NOTE value is passed to OrtoKlassEventSpace as EventSpaceNoteKlassId.
                /// The RESULT_*_NOTE value is the result type of the stored note entry, and
                /// setFromResult matches it to rebuild the event space. Being public, they can be
                /// used by code outside this class to build event spaces that this class reads back
                /// the same way.
                /// </summary>
                public  const string OUTCOME_ECTOPI_NOTE         = "TMTDCBC009";
                public  const string RESULT_ECTOPI_NOTE          = "TMTDCA126";
                /// <summary>
                /// The four sagittal items share OUTCOME_OKKL_SAG_NOTE as their note outcome, but
                /// each has its own RESULT code. On loading, the result type alone decides whether
                /// a note goes to Okklsag6h, Okklsag3h, Okklsag6v or Okklsag3v.
                /// </summary>
                private const string OUTCOME_OKKLSAG             = "TMTDCBAA";
                public  const string OUTCOME_OKKL_SAG_NOTE       = "TMTDCBAA08";
                public  const string RESULT_SAG6_RIGHT_NOTE      = "TMTDCA127";
                public  const string RESULT_SAG3_RIGHT_NOTE      = "TMTDCA129";
                public  const string RESULT_SAG6_LEFT_NOTE       = "TMTDCA128";
                public  const string RESULT_SAG3_LEFT_NOTE       = "TMTDCA130";
                /// <summary>
                /// Vertical occlusion follows the same scheme: one shared note outcome and two
                /// RESULT codes. RESULT_OKKL_VERT_RIGHT_NOTE feeds Okklverth and
                /// RESULT_OKKL_VERT_LEFT_NOTE feeds Okklvertv.
                /// </summary>
                private const string OUTCOME_OKKLVERT            = "TMTDCBAB";
                public  const string OUTCOME_OKKL_VERT_NOTE      = "TMTDCBAB03";
                public  const string RESULT_OKKL_VERT_RIGHT_NOTE = "TMTDCA131";
                public  const string RESULT_OKKL_VERT_LEFT_NOTE  = "TMTDCA132";
                /// <summary>
                /// Outcome groups with no *_NOTE companion, such as this one, are used only as
                /// arguments to the range properties below. Their range getters pass true, while
                /// the groups that have note codes pass false.
                /// </summary>
                private const string OUTCOME_SPEESK              = "TMTDCBAC";
                private const string OUTCOME_PROFIL              = "TMTDCBL";
                /// <summary>
                /// Used by LæbefunktionRange. Its note pair just below is what setFromResult uses
                /// to rebuild the Lip property.
                /// </summary>
                private const string OUTCOME_LÆBEFUNKTION            = "TMTDCBAH";
                public  const string OUTCOME_LIP_NOTE            = "TMTDCBAH05";
                public  const string RESULT_LIP_NOTE             = "TMTDCA133";
                private const string OUTCOME_ANSIGTSHØJDE            = "TMTDCBP";
                private const string OUTCOME_LÆBELUKKE           = "TMTDCBM";
                /// <summary>
                /// Used by VerticalIncisivrelationRange. The note pair after it belongs to the
                /// Verticalinsicivrelation property.
                /// </summary>
                private const string OUTCOME_VERTIKAL_INCISIVRELATION = "TMTDCBAE";
                public  const string OUTCOME_VERTICALINCISIV_NOTE = "TMTDCBAE05";
                public  const string RESULT_VERTICALINCISIV_NOTE = "TMTDCA134";
                /// <summary>
                /// Used by FøringMMRange. Its note codes are the ones setFromResult assigns to the
                /// Leading property.
                /// </summary>
                private const string OUTCOME_FØRING_MM           = "TMTDCBAD";
                public  const string OUTCOME_LEADING_NOTE        = "TMTDCBAD02";
                public  const string RESULT_LEADING_NOTE         = "TMTDCA135";
                private const string OUTCOME_LINE                = "TMTDCBU";
                private const string OUTCOME_LÆBEFANG            = "TMTDCBQ";
                /// <summary>
                /// Used by TMJRange. The note pair after it serves the Tmj property.
                /// </summary>
                private const string OUTCOME_TMJ                 = "TMTDCBO";
                public  const string OUTCOME_TMJ_NOTE            = "TMTDCBO004";
                public  const string RESULT_TMJ_NOTE             = "TMTDCA136";
                /// <summary>
                /// Used by TongueFunctionRange. The note pair after it serves the TongueFunction
                /// property.
                /// </summary>
                private const string OUTCOME_TONGUEFUNCTION = "TMTDCBBA";
                public  const string OUTCOME_TONGUEFUNCTION_NOTE = "TMTDCBBA03";
                public  const string RESULT_TONGUEFUNCTION_NOTE = "TMTDCA138";
                private const string OUTCOME_NASOLABIAL_VINKEL   = "TMTDCBAF";
                private const string OUTCOME_LÆBETRAPPE          = "TMTDCBV";
                private const string OUTCOME_SMENTILABIALIS      = "TMTDCBAG";
                /// <summary>
                /// OrtoSerie itself is saved as plain text under ELEM_ORTO_SERIE. This outcome code
                /// is used only to fetch OrtoSerieRange.
                /// </summary>
                private const string OUTCOME_ORTOSERIE           = "TMTDCBAI";
                /// <summary>
                /// This code and the ones after it appear only in their range getters. Neither
                /// prepareForSave nor setFromResult refers to them.
                /// </summary>
                private const string OUTCOME_RODRESORPTION       = "TMTDCGA";
                private const string OUTCOME_EMALJESKADER        = "TMTDCGD";
                private const string OUTCOME_PULPANEKROSE        = "TMTDCGG";
                private const string OUTCOME_R_OBS               = "TMTDCGB";
                private const string OUTCOME_E_OBS               = "TMTDCGE";
                private const string OUTCOME_FORHOLDSREGLER      = "TMTDCGC";
                private const string OUTCOME_MUNDHYGIEJNE        = "TMTDCGF";
        #endregion
        #region SKS RESULT
            //STR RESULT & SPECIFIC VALUES
                private string anamnese;
                /// <summary>
                /// Backing fields for the properties. Null means the finding was not filled in:
                /// prepareForSave skips null values, and setFromResult assigns a field only when it
                /// finds a matching entry, so anything absent stays null on a new instance.
                /// </summary>
                private string morfologi;
                private string analyse;
                private string vækst;
                private string prædiktion;
                private string ortoserie;
                private string dentition_d;
                private string dentition_m;
                private string dentition_afvigelser;
                private string aplasi;
                /// <summary>
                /// Each classified field holds one OrtoKlassEventSpace that bundles the selected
                /// klass id with an optional note. setFromResult replaces the whole object whenever
                /// either part arrives instead of changing it in place.
                /// </summary>
                private OrtoKlassEventSpace ektopi;
                private string invertering;
                private OrtoKlassEventSpace okklsag6h;
                private OrtoKlassEventSpace okklsag3h;
                private OrtoKlassEventSpace okklverth;
                /// <summary>
                /// Nullable booleans have three states. Null means not recorded; true and false are
                /// both saved as binary results.
                /// </summary>
                private bool? kbh;
                private bool? sbh;
                private string textkbh;
                private string textsbh;
                /// <summary>
                /// Measurements are double? in memory but are exchanged with the journal as text
                /// strings.
                /// </summary>
                private double? hob1p;
                private double? vob1p;
                private double? hobp1;
                private double? vobp1;
                private OrtoKlassEventSpace okklsag6v;
                private OrtoKlassEventSpace okklsag3v;
                private OrtoKlassEventSpace okklvertv;
                private bool? kbv;
                private bool? sbv;
                private string textkbv;
                private string textsbv;
                private string okklusionforholdnote;
                /// <summary>
                /// Midlines are int? and are loaded with int.Parse, so a stored value that contains
                /// a fraction cannot be read into them.
                /// </summary>
                private int? centerLineUp;
                private int? centerLineLow;
                private double? diastema;
                private string speeskkurve;
                private double? pladsokhøjre;
                private double? pladsukhøjre;
                private double? pladsokfront;
                private double? pladsukfront;
                private double? pladsokvenstre;
                private double? pladsukvenstre;
                /// <summary>
                /// The twelve Bolton values are independent; nothing in this class relates or
                /// checks them against one another.
                /// </summary>
                private double? bolton_3h_ok;
                private double? bolton_2h_ok;
                private double? bolton_1h_ok;
                private double? bolton_1v_ok;
                private double? bolton_2v_ok;
                private double? bolton_3v_ok;
                private double? bolton_3h_uk;
                private double? bolton_2h_uk;
                private double? bolton_1h_uk;
                private double? bolton_1v_uk;
                private double? bolton_2v_uk;
                private double? bolton_3v_uk;
                private string pladsforholdnote;
                private string profile;
                private OrtoKlassEventSpace lip;
                private string ansigtshøjde;
                private string læbelukke;
                private OrtoKlassEventSpace verticalinsicivrelation;
                private OrtoKlassEventSpace leading;
                private string line;
                private string læbefang;
                private OrtoKlassEventSpace tmj;
                private string wear;
                private OrtoKlassEventSpace tongueFunction;
                private string nasolab;
                private string læbetrappe;
                private string mentalis;
                private bool? asymmetri;
                private string vanersynkning;
                private string funktionandet;
                private string diagnose;
                /// <summary>
                /// Indication flags. As with the other bool? fields, false is written out and only
                /// null is skipped.
                /// </summary>
                private bool? bicaries;
                private bool? biparadont;
                private bool? bitraume;
                private bool? exslid;
                private bool? rodresorp;
                private bool? smerterkæbeled;
                private bool? tyggebesvær;
                private bool? talefejl;
                private bool? psykosocial;
                private string psykosocialtekst;
                private bool? fremadvandokfront;
                private bool? senudvikling;
                private bool? skævkæbe;
                private string særligeforhold;
                private string brrrvurdering;
                private string bresvurdering;
                private string brpnobs;
                private string brrrobs;
                private string bresobs;
                private string brrrforhold;
                private string bresmh;         
                private string phasegoal;         
                private string prognose;
                private string evaluering;
                private string epikrise;
        #endregion
        #region PROPERTIES
            //STR PROPERTIE
            public string  Anamnese           { get {return anamnese;         }set{anamnese          =value;} }
            /// <summary>
            /// The properties are plain pass-throughs with no validation or change tracking. An
            /// empty string is not null, so prepareForSave writes it as an entry.
            /// </summary>
            public string  Morfologi          { get {return morfologi;        }set{morfologi         =value;} }
            public string  Analyse            { get {return analyse;          }set{analyse           =value;} }
            public string  Vækst              { get {return vækst;            }set{vækst             =value;} }
            public string  Prædiktion         { get {return prædiktion;       }set{prædiktion        =value;} }
	        public string  OrtoSerie          { get {return ortoserie;        }set{ortoserie         =value;} }
            public string  Dentition_d        { get {return dentition_d;      }set{dentition_d       =value;} }
	        public string  Dentition_m        { get {return dentition_m;      }set{dentition_m       =value;} }
	        public string  Dentition_afvigelser{ get {return dentition_afvigelser;}set{dentition_afvigelser=value;} }
            public string  Aplasi             { get {return aplasi;           }set{aplasi            =value;} }
	        /// <summary>
	        /// Assigning Ektopi, or any other OrtoKlassEventSpace property, replaces the klass and
	        /// the note together. setFromResult builds a new object each time to change one half
	        /// while copying the other.
	        /// </summary>
	        public OrtoKlassEventSpace Ektopi       { get {return ektopi;         }set{ektopi          =value;} }
            public string  Invertering        { get {return invertering;      }set{invertering       =value;} }
            public OrtoKlassEventSpace  Okklsag6h   { get {return okklsag6h;      }set{okklsag6h       =value;} }
	        public OrtoKlassEventSpace Okklsag3h    { get {return okklsag3h;      }set{okklsag3h       =value;} }
	        public OrtoKlassEventSpace Okklverth    { get {return okklverth;      }set{okklverth       =value;} }
	        public bool?  Kbh                 { get {return kbh;              }set{kbh               =value;} }
	        public bool?  Sbh                 { get {return sbh;              }set{sbh               =value;} }
	        public string  Textkbh            { get {return textkbh;          }set{textkbh           =value;} }
	        public string  Textsbh            { get {return textsbh;          }set{textsbh           =value;} }
            public double? Hob1p              { get {return hob1p;            }set{hob1p             =value;} }
	        public double? Vob1p              { get {return vob1p;            }set{vob1p             =value;} }
	        public double? Hobp1              { get {return hobp1;            }set{hobp1             =value;} }
	        public double? Vobp1              { get {return vobp1;            }set{vobp1             =value;} }
	        public OrtoKlassEventSpace Okklsag6v    { get {return okklsag6v;      }set{okklsag6v       =value;} }
	        public OrtoKlassEventSpace Okklsag3v    { get {return okklsag3v;      }set{okklsag3v       =value;} }
	        public OrtoKlassEventSpace Okklvertv    { get {return okklvertv;      }set{okklvertv       =value;} }
	        public bool?  Kbv                 { get {return kbv;              }set{kbv               =value;} }
	        public bool?  Sbv                 { get {return sbv;              }set{sbv               =value;} }
	        public string  Textkbv            { get {return textkbv;          }set{textkbv           =value;} }
	        public string  Textsbv            { get {return textsbv;          }set{textsbv           =value;} }
            public string  Okklusionforholdnote  { get {return okklusionforholdnote;}set{okklusionforholdnote=value;} }
            public double? Diastema           { get {return diastema;         }set{diastema          =value;} }
	        public string  Speeskkurve        { get {return speeskkurve;      }set{speeskkurve       =value;} }
            public double? Pladsokhøjre       { get {return pladsokhøjre;     }set{pladsokhøjre      =value;} }
	        public double? Pladsukhøjre       { get {return pladsukhøjre;     }set{pladsukhøjre      =value;} }
	        public double? Pladsokfront       { get {return pladsokfront;     }set{pladsokfront      =value;} }
	        public double? Pladsukfront       { get {return pladsukfront;     }set{pladsukfront      =value;} }
	        public double? Pladsokvenstre     { get {return pladsokvenstre;     }set{pladsokvenstre  =value;} }
	        public double? Pladsukvenstre     { get {return pladsukvenstre;     }set{pladsukvenstre  =value;} }
            /// <summary>
            /// Declared among the space properties, but the midline entries are written after all
            /// Bolton values and use the occlusion midline codes.
            /// </summary>
            public int? CenterLineUp          { get { return centerLineUp;    } set { centerLineUp    = value; } }
            public int? CenterLineLow         { get { return centerLineLow;   } set { centerLineLow   = value; } }
            public double? Bolton_3h_ok       { get {return bolton_3h_ok;     }set{bolton_3h_ok      =value;} }
	        public double? Bolton_2h_ok       { get {return bolton_2h_ok;     }set{bolton_2h_ok      =value;} }
	        public double? Bolton_1h_ok       { get {return bolton_1h_ok;     }set{bolton_1h_ok      =value;} }
	        public double? Bolton_1v_ok       { get {return bolton_1v_ok;     }set{bolton_1v_ok      =value;} }
	        public double? Bolton_2v_ok       { get {return bolton_2v_ok;     }set{bolton_2v_ok      =value;} }
	        public double? Bolton_3v_ok       { get {return bolton_3v_ok;     }set{bolton_3v_ok      =value;} }
	        public double? Bolton_3h_uk       { get {return bolton_3h_uk;     }set{bolton_3h_uk      =value;} }
	        public double? Bolton_2h_uk       { get {return bolton_2h_uk;     }set{bolton_2h_uk      =value;} }
	        public double? Bolton_1h_uk       { get {return bolton_1h_uk;     }set{bolton_1h_uk      =value;} }
	        public double? Bolton_1v_uk       { get {return bolton_1v_uk;     }set{bolton_1v_uk      =value;} }
	        public double? Bolton_2v_uk       { get {return bolton_2v_uk;     }set{bolton_2v_uk      =value;} }
	        public double? Bolton_3v_uk       { get {return bolton_3v_uk;     }set{bolton_3v_uk      =value;} }
            public string Pladsforholdnote    { get {return pladsforholdnote; }set{pladsforholdnote  =value;} }
            public string  Profile            { get {return profile;          }set{profile           =value;} }
	        public OrtoKlassEventSpace  Lip         { get {return lip;            }set{lip             =value;} }
	        public string  Ansigtshøjde       { get {return ansigtshøjde;     }set{ansigtshøjde      =value;} }
	        public string  Læbelukke          { get {return læbelukke;        }set{læbelukke         =value;} }
	        public OrtoKlassEventSpace Verticalinsicivrelation { get {return verticalinsicivrelation;}set{verticalinsicivrelation=value;} }
	        public OrtoKlassEventSpace  Leading     { get {return leading;        }set{leading         =value;} }
	        public string  Line               { get {return line;             }set{line              =value;} }
	        public string  Læbefang          { get {return læbefang;         }set{læbefang         =value;} }
	        public OrtoKlassEventSpace  Tmj         { get {return tmj;            }set{tmj             =value;} }
	        public string  Wear        { get {return wear;     }set{wear       =value;} }
	        public OrtoKlassEventSpace TongueFunction { get { return tongueFunction; } set { tongueFunction = value; } }
	        public string  Nasolab            { get {return nasolab;          }set{nasolab           =value;} }
	        public string  Læbetrappe        { get {return læbetrappe;       }set{læbetrappe       =value;} }
	        public string  Mentalis           { get {return mentalis;         }set{mentalis          =value;} }
	        public bool?  Asymmetri          { get {return asymmetri;        }set{asymmetri         =value;} }
	        public string  Vanersynkning        { get {return vanersynkning;    }set{vanersynkning     =value;} }
	        public string  Funktionandet        { get {return funktionandet;    }set{funktionandet     =value;} }
	        public string  Diagnose           { get {return diagnose;         }set{diagnose          =value;} }
	        public bool?  Bicaries{ get {return bicaries;       }set{bicaries      =value;} }
	        public bool?  Biparadont{ get {return biparadont;     }set{biparadont    =value;} }
	        public bool?  Bitraume{ get {return bitraume;       }set{bitraume      =value;} }
	        public bool?  Exslid{ get {return exslid;         }set{exslid        =value;} }
	        public bool?  Rodresorp{ get {return rodresorp;       }set{rodresorp     =value;} }
	        public bool?  Smerterkæbeled{ get {return smerterkæbeled;   }set{smerterkæbeled=value;} }
	        public bool?  Tyggebesvær{ get {return tyggebesvær;     }set{tyggebesvær   =value;} }
	        public bool?  Talefejl{ get {return talefejl;        }set{talefejl      =value;} }
	        public bool?  Psykosocial{ get {return psykosocial;     }set{psykosocial   =value;} }
	        public string  Psykosocialtekst{ get {return psykosocialtekst; }set{psykosocialtekst=value;} }
	        public bool?  Fremadvandokfront{ get {return fremadvandokfront;}set{fremadvandokfront=value;} }
	        public bool?  Senudvikling{ get {return senudvikling;     }set{senudvikling  =value;} }
	        public bool?  Skævkæbe  { get {return skævkæbe;       }set{skævkæbe      =value;} }
	        public string  Særligeforhold { get {return særligeforhold;   }set{særligeforhold  =value;} }
	        public string  Brrrvurdering  { get {return brrrvurdering;    }set{brrrvurdering   =value;} }
	        public string  Bresvurdering  { get {return bresvurdering;    }set{bresvurdering   =value;} }
	        public string  Brpnobs{ get {return brpnobs;          }set{brpnobs         =value;} }
	        public string  Brrrobs{ get {return brrrobs;          }set{brrrobs         =value;} }
	        public string  Bresobs{ get {return bresobs;          }set{bresobs         =value;} }
	        public string  Brrrforhold{ get {return brrrforhold;      }set{brrrforhold     =value;} }
	        public string  Bresmh { get {return bresmh;           }set{bresmh          =value;} }     
	        public string   Phasegoal { get {return phasegoal;        }set{phasegoal       =value;} }      
	        public string  Prognose { get {return prognose;        }set{prognose       =value;} }
	        public string  Evaluering       { get {return evaluering;     }set{evaluering      =value;} }
	        public string  Epikrise         { get {return epikrise;       }set{epikrise        =value;} }
        #endregion
        #region CONSTRUCTOR

            /// <summary>
            /// Set once when the class is first used. This field must stay above alSKSResultRanges:
            /// static field initializers run in textual order, so moving it below would leave jem
            /// null when GetSymbolList is called.
            /// </summary>
            private static JournalEntryManager jem = DataManagerFactory.JournalEntryDataManager;

			/// <summary>
			/// Symbol list fetched once per application domain and shared by all instances. Each
			/// range property filters this same array rather than going back to the data source. If
			/// GetSymbolList throws here, the type initializer fails, and every later use of the
			/// class throws TypeInitializationException.
			/// </summary>
			private static JournalSymbolObject[] alSKSResultRanges = jem.GetSymbolList("TMTAA25");

            /// <summary>
            /// Leaves every field at its default, so a new instance starts with all findings null
            /// and with no save recorded.
            /// </summary>
            public OrtoSchemaDataObject()
            {
            }

            /// <summary>
            /// Each range getter calls GetSymbolSubSection on every access; nothing is cached, so a
            /// caller that needs the list many times can keep the returned array. The group code
            /// chooses the subsection. The boolean is false here and for the other seven groups
            /// that have a note companion, and true for the rest.
            /// </summary>
            public static JournalSymbolObject[] EctopiRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_ECTOPI,false); }
            }
            /// <summary>
            /// A single group code covers the four sagittal items, which also share one note
            /// outcome.
            /// </summary>
            public static JournalSymbolObject[] OkklSagRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_OKKLSAG,false); }
            }
            /// <summary>
            /// Shared by the two vertical occlusion items, which also share OUTCOME_OKKL_VERT_NOTE.
            /// </summary>
            public static JournalSymbolObject[] OkklVertRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_OKKLVERT, false); }
            }
            public static JournalSymbolObject[] SpeeskRange
            {
                // First of the groups passed with true. None of these groups has a note code in
                // this class, and the properties whose names match them, such as Speeskkurve or
                // Profile, are plain strings written through StrSimple.
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_SPEESK,true); }
            }
            public static JournalSymbolObject[] ProfilRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_PROFIL,true); }
            }
            /// <summary>
            /// This group has a note companion, OUTCOME_LIP_NOTE, and passes false like the other
            /// groups that have note codes.
            /// </summary>
            public static JournalSymbolObject[] LæbefunktionRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_LÆBEFUNKTION,false); }
            }
            public static JournalSymbolObject[] AnsigtshøjdeRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_ANSIGTSHØJDE,true); }
            }
            public static JournalSymbolObject[] LæbelukkeRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_LÆBELUKKE,true); }
            }
            public static JournalSymbolObject[] VerticalIncisivrelationRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_VERTIKAL_INCISIVRELATION,false); }
            }
            public static JournalSymbolObject[] FøringMMRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_FØRING_MM,false); }
            }
            public static JournalSymbolObject[] LineRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_LINE,true); }
            }
            public static JournalSymbolObject[] LæbefangRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_LÆBEFANG,true); }
            }
            public static JournalSymbolObject[] TMJRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_TMJ,false); }
            }
            public static JournalSymbolObject[] TongueFunctionRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_TONGUEFUNCTION, false); }
            }
            public static JournalSymbolObject[] NasolabialVinkelRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_NASOLABIAL_VINKEL,true); }
            }
            public static JournalSymbolObject[] LæbeTrappeRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_LÆBETRAPPE,true); }
            }
            public static JournalSymbolObject[] SmentilabialisRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_SMENTILABIALIS,true); }
            }
            /// <summary>
            /// Filters by the same cached list as every other range, using the outcome code that
            /// exists only for this getter.
            /// </summary>
            public static JournalSymbolObject[] OrtoSerieRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_ORTOSERIE,true); }
            }
            public static JournalSymbolObject[] RodresorptionRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_RODRESORPTION,true); }
            }
            public static JournalSymbolObject[] EmaljeskaderRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_EMALJESKADER,true); }
            }
            public static JournalSymbolObject[] PulpanekroseRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_PULPANEKROSE,true); }
            }
            public static JournalSymbolObject[] OBSRRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_R_OBS,true); }
            }
            public static JournalSymbolObject[] OBSERange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_E_OBS,true); }
            }
            public static JournalSymbolObject[] ForholdsreglerRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_FORHOLDSREGLER,true); }
            }
            public static JournalSymbolObject[] MundhygiejneRange
            {
                get { return jem.GetSymbolSubSection(alSKSResultRanges,OUTCOME_MUNDHYGIEJNE,true); }
            }
             
            #endregion
        #region PREPAREFORSAVE
            /// <summary>
            /// Turns each non-null finding into a result entry via addValue, in a fixed order by
            /// section. Strings go through StrSimple; bool? values go through BinarySimple; double?
            /// and int? values become text through StrSimple. Classified items add a KlassSimple
            /// entry, then a second StrSimple entry keyed by their note id when they carry a note.
            /// Example: with only Kbh = false and Hob1p = 2.5 set, exactly two entries are added, a
            /// binary one under ELEM_OKKLUSION_KBH and 2.5 formatted as text under
            /// ELEM_OKKLUSION_HOB1P.
            /// </summary>
            public void prepareForSave()
            {
                // Guard against repeated calls: once the flag is set, the method throws before
                // adding anything, so one instance never contributes its values twice. The
                // exception message tells the caller to create a new schema instead.
                if (dataPreparedForSave)
                {
                    throw (new System.NotSupportedException("The Orto schema results can only be saved one time per schema being filled. Resolution: Create new Ortovisitation schema and save the values to the newly created schema."));
                }
                //STR
                if (Anamnese != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_ORTO_ANAMNESE, Anamnese).Result); }
                // Text findings are written as they are, empty strings included; only null skips
                // an entry.
                if (Morfologi != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_ORTO_MORFOLOGI, Morfologi).Result); }
                if (Analyse != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_ORTO_ANALYSE, Analyse).Result); }
                if (Vækst != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_ORTO_VÆKST, Vækst).Result); }
                if (Prædiktion != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_ORTO_PRÆDIKTION, Prædiktion).Result); }
                if (OrtoSerie != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_ORTO_SERIE, OrtoSerie).Result); }
                if (Dentition_d != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_DENTITION_D, Dentition_d).Result); }
                if (Dentition_m != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_DENTITION_M, Dentition_m).Result); }
                if (Dentition_afvigelser != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_DENTITION_AFVIGELSER, Dentition_afvigelser).Result); }
                if (Aplasi != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_DENTITION_APLASI, Aplasi).Result); }
                // Classified item: the klass entry is written first, under the item's own ELEM
                // code, using SelectedKlassId. Whatever that id holds is passed on, including the
                // empty id that setFromResult stores when only a note was loaded.
                if (Ektopi != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_DENTITION_EKTOPI, Ektopi.SelectedKlassId).Result);
                    // The note entry is optional, depends on HasNote, and is always written right
                    // after its klass entry.
                    if (Ektopi.HasNote)
                    {
                        // The note's result type comes from SelectedNoteKlassId rather than a
                        // constant. setFromResult sets that id to RESULT_ECTOPI_NOTE, so a loaded
                        // note that is saved again comes back through the same case. A note id
                        // that the switch does not handle would be written but then skipped on
                        // loading.
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Ektopi.SelectedNoteKlassId, Ektopi.CustomNote).Result);
                    }
                }
				if (Invertering != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_DENTITION_INVERTERING, Invertering).Result); }
                // The same klass-then-note pattern repeats for each sagittal and vertical
                // occlusion item, and the note key again comes from the event space itself.
                if (Okklsag6h != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_OKKLUSION_OKKLSAG6H, Okklsag6h.SelectedKlassId).Result);
                    if (Okklsag6h.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Okklsag6h.SelectedNoteKlassId, Okklsag6h.CustomNote).Result);
                    }
                }
                if (Okklsag3h != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_OKKLUSION_OKKLSAG3H, Okklsag3h.SelectedKlassId).Result);
                    if (Okklsag3h.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Okklsag3h.SelectedNoteKlassId, Okklsag3h.CustomNote).Result);
                    }
                }
                if (Okklverth != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_OKKLUSION_OKKLVERTH, Okklverth.SelectedKlassId).Result);
                    if (Okklverth.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Okklverth.SelectedNoteKlassId, Okklverth.CustomNote).Result);
                    }
                }
                // The cast runs only after the null check has passed, so it cannot throw. False is
                // written as a real value.
                if (Kbh != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_OKKLUSION_KBH, (bool)Kbh).Result); }
                if (Sbh != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_OKKLUSION_SBH, (bool)Sbh).Result); }
                if (Textkbh != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_TEXTKBH, Textkbh).Result); }
                if (Textsbh != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_TEXTSBH, Textsbh).Result); }
                // Nullable double ToString formats the contained value with the current culture,
                // which is also the default that double.Parse uses in setFromResult. So 2.5
                // written as "2.5" under one culture is read back as 2.5 under that same culture.
                if (Hob1p != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_HOB1P, Hob1p.ToString()).Result); }
                if (Vob1p != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_VOB1P, Vob1p.ToString()).Result); }
                if (Hobp1 != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_HOBP1, Hobp1.ToString()).Result); }
                if (Vobp1 != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_VOBP1, Vobp1.ToString()).Result); }
                if (Okklsag6v != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_OKKLUSION_OKKLSAG6V, Okklsag6v.SelectedKlassId).Result);
                    if (Okklsag6v.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Okklsag6v.SelectedNoteKlassId, Okklsag6v.CustomNote).Result);
                    }
                }
                if (Okklsag3v != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_OKKLUSION_OKKLSAG3V, Okklsag3v.SelectedKlassId).Result);
                    if (Okklsag3v.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Okklsag3v.SelectedNoteKlassId, Okklsag3v.CustomNote).Result);
                    }
                }
                if (Okklvertv != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_OKKLUSION_OKKLVERTV, Okklvertv.SelectedKlassId).Result);
                    if (Okklvertv.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Okklvertv.SelectedNoteKlassId, Okklvertv.CustomNote).Result);
                    }
                }
                // Left-side counterparts of the right-side flags and texts, written the same way
                // and independently of each other.
                if (Kbv != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_OKKLUSION_KBV, (bool)Kbv).Result); }
                if (Sbv != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_OKKLUSION_SBV, (bool)Sbv).Result); }
                if (Textkbv != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_TEXTKBV, Textkbv).Result); }
                if (Textsbv != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_TEXTSBV, Textsbv).Result); }
                if (Okklusionforholdnote != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_FORHOLDNOTE, Okklusionforholdnote).Result); }
                // Space measurements are written like the occlusion numbers, as culture-formatted
                // text under their own codes.
                if (Diastema != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_DIASTEMA, Diastema.ToString()).Result); }
                if (Speeskkurve != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_SPEESKKURVE, Speeskkurve).Result); }
                if (Pladsokhøjre != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSOKHØJRE, Pladsokhøjre.ToString()).Result);}
                if (Pladsukhøjre != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSUKHØJRE, Pladsukhøjre.ToString()).Result);}
                if (Pladsokfront != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSOKFRONT, Pladsokfront.ToString()).Result);}
                if (Pladsukfront != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSUKFRONT, Pladsukfront.ToString()).Result);}
                if (Pladsokvenstre != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSOKVENSTRE, Pladsokvenstre.ToString()).Result);}
                if (Pladsukvenstre != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSUKVENSTRE, Pladsukvenstre.ToString()).Result);}
                // The twelve Bolton values follow in the same order as their constants, each one
                // only when set.
                if (Bolton_3h_ok != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3H_OK, Bolton_3h_ok.ToString()).Result);}
                if (Bolton_2h_ok != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2H_OK, Bolton_2h_ok.ToString()).Result);} 
                if (Bolton_1h_ok != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1H_OK, Bolton_1h_ok.ToString()).Result);} 
                if (Bolton_1v_ok != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1V_OK, Bolton_1v_ok.ToString()).Result);} 
                if (Bolton_2v_ok != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2V_OK, Bolton_2v_ok.ToString()).Result);} 
                if (Bolton_3v_ok != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3V_OK, Bolton_3v_ok.ToString()).Result);} 
                if (Bolton_3h_uk != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3H_UK, Bolton_3h_uk.ToString()).Result);} 
                if (Bolton_2h_uk != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2H_UK, Bolton_2h_uk.ToString()).Result);} 
                if (Bolton_1h_uk != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1H_UK, Bolton_1h_uk.ToString()).Result);} 
                if (Bolton_1v_uk != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1V_UK, Bolton_1v_uk.ToString()).Result);} 
                if (Bolton_2v_uk != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2V_UK, Bolton_2v_uk.ToString()).Result);} 
                if (Bolton_3v_uk != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3V_UK, Bolton_3v_uk.ToString()).Result); }
                // The midlines are written after the Bolton values even though their codes are
                // declared with occlusion; entry order follows these statements, not the constant
                // groups. A value of 3 becomes "3", which int.Parse restores to 3.
                if (CenterLineUp != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_MIDTLINIE_OK, CenterLineUp.ToString()).Result); }
                if (CenterLineLow != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_OKKLUSION_MIDTLINIE_UK, CenterLineLow.ToString()).Result); }
                if (Pladsforholdnote != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLADSFORHOLD_PLADSFORHOLD_NOTE, Pladsforholdnote).Result); }
                if (Profile != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_PROFILE, Profile).Result); }
                // The functional classified items, Lip, Verticalinsicivrelation, Leading, Tmj and
                // TongueFunction, follow the same klass-then-optional-note pattern as the
                // occlusion items.
                if (Lip != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_FUNKT_LIP, Lip.SelectedKlassId).Result);
                    if (Lip.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Lip.SelectedNoteKlassId, Lip.CustomNote).Result);
                    }
                }
                if (Ansigtshøjde != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_ANSIGTSHØJDE, Ansigtshøjde).Result); }
                if (Læbelukke != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_LÆBELUKKE, Læbelukke).Result); }
                if (Verticalinsicivrelation != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_FUNKT_VERTICALINSICIVRELATION, Verticalinsicivrelation.SelectedKlassId).Result);
                    if (Verticalinsicivrelation.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Verticalinsicivrelation.SelectedNoteKlassId, Verticalinsicivrelation.CustomNote).Result);
                    }
                }
                if (Leading != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_FUNKT_LEADING, Leading.SelectedKlassId).Result);
                    if (Leading.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Leading.SelectedNoteKlassId, Leading.CustomNote).Result);
                    }
                }
                if (Line != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_LINE, Line).Result); }
                if (Læbefang != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_LÆBEFANG, Læbefang).Result); }
                if (Tmj != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_FUNKT_TMJ, Tmj.SelectedKlassId).Result);
                    if (Tmj.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(Tmj.SelectedNoteKlassId, Tmj.CustomNote).Result);
                    }
                }
                if (TongueFunction != null)
                {
                    addValue(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_FUNKT_TONGUEFUNCTION, TongueFunction.SelectedKlassId).Result);
                    if (TongueFunction.HasNote)
                    {
                        addValue(new PrireRel.Journal.ArcheTypes.StrSimple(TongueFunction.SelectedNoteKlassId, TongueFunction.CustomNote).Result);
                    }
                }
                if (Nasolab != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_NASOLAB, Nasolab).Result); }
                if (Læbetrappe != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_LÆBETRAPPE, Læbetrappe).Result); }
                if (Mentalis != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_MENTALIS, Mentalis).Result); }
                // Asymmetri is the only bool? in the functional section and is written as a binary
                // result.
                if (Asymmetri != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_FUNKT_ASYMMETRI, (bool)Asymmetri).Result); }
				if (Vanersynkning != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_VANERSYNKNING, Vanersynkning).Result); }
                if (Funktionandet != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_FUNKT_FUNKTIONANDET, Funktionandet).Result); }
                // The diagnosis text opens the final sections: indications, risk values, plan and
                // Epikrise.
                if (Diagnose != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_DIAGNOSER_DIAGNOSE, Diagnose).Result); }
                // Indication flags are binary results. Psykosocialtekst and Særligeforhold are the
                // two text entries among them.
                if (Bicaries != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_BICARIES, (bool)Bicaries).Result); }
                if (Biparadont != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_BIPARADONT, (bool)Biparadont).Result); }
                if (Bitraume != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_BITRAUME, (bool)Bitraume).Result); }
                if (Exslid != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_EXSLID, (bool)Exslid).Result); }
                if (Rodresorp != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_RODRESORP, (bool)Rodresorp).Result); }
                if (Smerterkæbeled != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_SMERTERKÆBELED, (bool)Smerterkæbeled).Result); }
                if (Tyggebesvær != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_TYGGEBESVÆR, (bool)Tyggebesvær).Result); }
                if (Talefejl != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_TALEFEJL, (bool)Talefejl).Result); }
                if (Psykosocial != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_PSYKOSOCIAL, (bool)Psykosocial).Result); }
                if (Psykosocialtekst != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_INDIKATION_PSYKOSOCIALTEKST, Psykosocialtekst).Result); }
                if (Fremadvandokfront != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_FREMADVANDOKFRONT, (bool)Fremadvandokfront).Result); }
                if (Senudvikling != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_SENUDVIKLING, (bool)Senudvikling).Result); }
                if (Skævkæbe != null) { addValue(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_INDIKATION_SKÆVKÆBE, (bool)Skævkæbe).Result); }
                if (Særligeforhold != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_INDIKATION_SÆRLIGEFORHOLD, Særligeforhold).Result); }
                // The values under the ELEM_RICISI codes are all written as text, each only when
                // set.
                if (Brrrvurdering != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRRRVURDERING, Brrrvurdering).Result); }
                if (Bresvurdering != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRESVURDERING, Bresvurdering).Result); }
                if (Brpnobs != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRPNOBS, Brpnobs).Result); }
                if (Brrrobs != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRRROBS, Brrrobs).Result); }
                if (Bresobs != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRESOBS, Bresobs).Result); }
                if (Brrrforhold != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRRRFORHOLD, Brrrforhold).Result); }
                if (Bresmh != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_BRESMH, Bresmh).Result); }
                if (Phasegoal != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RICISI_PHASEGOAL, Phasegoal).Result); }
                if (Prognose != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLAN_PROGNOSE, Prognose).Result); }
                if (Evaluering != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_PLAN_EVALUERING, Evaluering).Result); }
                if (Epikrise != null) { addValue(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_EPIKRISE_EPIKRISE, Epikrise).Result); }
                // The flag is set only after the last addValue. If any earlier call throws, it
                // stays false.
                dataPreparedForSave = true;
            }
        #endregion
        #region SET FROM RESULT
            /// <summary>
            /// Fills the properties from the stored sub-results. It sorts them, then switches on
            /// each ResultType: text codes set strings, binary codes set bool? values, numeric
            /// codes parse text into double? or int?, and klass or note codes rebuild the matching
            /// OrtoKlassEventSpace while keeping the half already loaded. Nothing is reset first,
            /// so fields with no matching entry keep their current values.
            /// </summary>
            public void setFromResult()
            {
                getIntValue("foo");
                // The stored entries come from SubResults, and each one carries the ResultType
                // code that the switch matches.
                List<JournalInterventionResultObject> lst = JournalInterventionResult.SubResults;
                // InterventionResultSorter fixes the processing order, and List.Sort reorders the
                // returned list itself. Because the klass case and the note case each keep the
                // other half, a klass and note pair is rebuilt correctly in either order.
                lst.Sort(new InterventionResultSorter());
                // When the same result type appears more than once, later entries overwrite
                // earlier ones for simple fields. For classified fields, a later klass replaces
                // only the klass and a later note replaces only the note.
                foreach (JournalInterventionResultObject vio in lst)
                {
                    // There is no default case, so entries whose code matches no label are
                    // ignored.
                    switch (vio.ResultType)
                    {
                        //STR ARCHETYPES
                        case ELEM_ORTO_ANAMNESE: Anamnese = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Text codes copy StringValue straight into the property with no parsing.
                        case ELEM_ORTO_MORFOLOGI: Morfologi = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_ORTO_ANALYSE: Analyse = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_ORTO_VÆKST: Vækst = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_ORTO_PRÆDIKTION: Prædiktion = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_ORTO_SERIE: OrtoSerie = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_DENTITION_D: Dentition_d = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_DENTITION_M: Dentition_m = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_DENTITION_AFVIGELSER: Dentition_afvigelser = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_DENTITION_APLASI: Aplasi = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Klass entry for ectopy. If no event space exists yet, a klass-only one
                        // is created; otherwise the new klass is combined with the note fields
                        // already loaded.
                        case ELEM_DENTITION_EKTOPI:
                            if(Ektopi == null)
                            {
                                Ektopi = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                // Copies SelectedNoteKlassId, EventSpaceNoteKlassId and CustomNote
                                // from the earlier object, so a note read first is not lost.
                                // Example: note "text" arrives, then klass K. The note step gives
                                // (empty klass, RESULT_ECTOPI_NOTE, OUTCOME_ECTOPI_NOTE, "text"),
                                // and this step then gives (K, the same two note ids, "text").
                                Ektopi = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Ektopi.SelectedNoteKlassId, Ektopi.EventSpaceNoteKlassId, Ektopi.CustomNote);
                            }
                            break;
                        // Note entry for ectopy. The note ids are fixed to this item's RESULT and
                        // OUTCOME note codes, so prepareForSave later writes the note back under
                        // RESULT_ECTOPI_NOTE.
                        case RESULT_ECTOPI_NOTE:
                            if (Ektopi == null)
                            {
                                // No klass has been read yet, so an empty klass id is stored with
                                // the note; it is replaced if a klass entry follows.
                                Ektopi = new OrtoKlassEventSpace("", RESULT_ECTOPI_NOTE, OUTCOME_ECTOPI_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                // A klass has already been read, so its SelectedKlassId is kept
                                // and only the note half is set.
                                Ektopi = new OrtoKlassEventSpace(Ektopi.SelectedKlassId, RESULT_ECTOPI_NOTE, OUTCOME_ECTOPI_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_DENTITION_INVERTERING: Invertering = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // The sagittal and vertical items repeat the ectopy logic. Only the
                        // property, its RESULT note code and the shared OUTCOME note code differ.
                        case ELEM_OKKLUSION_OKKLSAG6H:
                            if (Okklsag6h == null)
                            {
                                Okklsag6h = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Okklsag6h = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Okklsag6h.SelectedNoteKlassId, Okklsag6h.EventSpaceNoteKlassId, Okklsag6h.CustomNote);
                            }
                            break;
                        // RESULT_SAG6_RIGHT_NOTE belongs to Okklsag6h. Its OUTCOME_OKKL_SAG_NOTE
                        // is also the note outcome of the other three sagittal items.
                        case RESULT_SAG6_RIGHT_NOTE:
                            if (Okklsag6h == null)
                            {
                                Okklsag6h = new OrtoKlassEventSpace("", RESULT_SAG6_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Okklsag6h = new OrtoKlassEventSpace(Okklsag6h.SelectedKlassId, RESULT_SAG6_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_OKKLUSION_OKKLSAG3H:
                            if (Okklsag3h == null)
                            {
                                Okklsag3h = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Okklsag3h = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Okklsag3h.SelectedNoteKlassId, Okklsag3h.EventSpaceNoteKlassId, Okklsag3h.CustomNote);
                            }
                            break;
                        // RESULT_SAG3_RIGHT_NOTE feeds Okklsag3h and keeps any klass already read
                        // for that item.
                        case RESULT_SAG3_RIGHT_NOTE:
                            if (Okklsag3h == null)
                            {
                                Okklsag3h = new OrtoKlassEventSpace("", RESULT_SAG3_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Okklsag3h = new OrtoKlassEventSpace(Okklsag3h.SelectedKlassId, RESULT_SAG3_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_OKKLUSION_OKKLVERTH:
                            if (Okklverth == null)
                            {
                                Okklverth = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Okklverth = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Okklverth.SelectedNoteKlassId, Okklverth.EventSpaceNoteKlassId, Okklverth.CustomNote);
                            }
                            break;
                        // The vertical note uses OUTCOME_OKKL_VERT_NOTE, which it shares with
                        // Okklvertv.
                        case RESULT_OKKL_VERT_RIGHT_NOTE:
                            if (Okklverth == null)
                            {
                                Okklverth = new OrtoKlassEventSpace("", RESULT_OKKL_VERT_RIGHT_NOTE, OUTCOME_OKKL_VERT_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Okklverth = new OrtoKlassEventSpace(Okklverth.SelectedKlassId, RESULT_OKKL_VERT_RIGHT_NOTE, OUTCOME_OKKL_VERT_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        // Binary codes take BinaryValue directly.
                        case ELEM_OKKLUSION_KBH: Kbh = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_OKKLUSION_SBH: Sbh = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_OKKLUSION_TEXTKBH: Textkbh = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_OKKLUSION_TEXTSBH: Textsbh = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Numeric codes parse the stored text with double.Parse in the current
                        // culture. Text that is not a number, or null, makes it throw; the
                        // exception ends the load, and the properties already set stay set.
                        case ELEM_OKKLUSION_HOB1P: Hob1p = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_OKKLUSION_VOB1P: Vob1p = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_OKKLUSION_HOBP1: Hobp1 = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_OKKLUSION_VOBP1: Vobp1 = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_OKKLUSION_OKKLSAG6V:
                            if (Okklsag6v == null)
                            {
                                Okklsag6v = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Okklsag6v = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Okklsag6v.SelectedNoteKlassId, Okklsag6v.EventSpaceNoteKlassId, Okklsag6v.CustomNote);
                            }
                            break;
                        // The left-side note codes map to the V fields: RESULT_SAG6_LEFT_NOTE goes
                        // to Okklsag6v.
                        case RESULT_SAG6_LEFT_NOTE:
                            if (Okklsag6v == null)
                            {
                                Okklsag6v = new OrtoKlassEventSpace("", RESULT_SAG6_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Okklsag6v = new OrtoKlassEventSpace(Okklsag6v.SelectedKlassId, RESULT_SAG6_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_OKKLUSION_OKKLSAG3V:
                            if (Okklsag3v == null)
                            {
                                Okklsag3v = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Okklsag3v = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Okklsag3v.SelectedNoteKlassId, Okklsag3v.EventSpaceNoteKlassId, Okklsag3v.CustomNote);
                            }
                            break;
                        case RESULT_SAG3_LEFT_NOTE:
                            if (Okklsag3v == null)
                            {
                                Okklsag3v = new OrtoKlassEventSpace("", RESULT_SAG3_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Okklsag3v = new OrtoKlassEventSpace(Okklsag3v.SelectedKlassId, RESULT_SAG3_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_OKKLUSION_OKKLVERTV:
                            if (Okklvertv == null)
                            {
                                Okklvertv = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Okklvertv = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Okklvertv.SelectedNoteKlassId, Okklvertv.EventSpaceNoteKlassId, Okklvertv.CustomNote);
                            }
                            break;
                        // RESULT_OKKL_VERT_LEFT_NOTE fills Okklvertv and keeps any klass already
                        // read for it.
                        case RESULT_OKKL_VERT_LEFT_NOTE:
                            if (Okklvertv == null)
                            {
                                Okklvertv = new OrtoKlassEventSpace("", RESULT_OKKL_VERT_LEFT_NOTE, OUTCOME_OKKL_VERT_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Okklvertv = new OrtoKlassEventSpace(Okklvertv.SelectedKlassId, RESULT_OKKL_VERT_LEFT_NOTE, OUTCOME_OKKL_VERT_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        // Left-side flags and texts are read the same way as their right-side
                        // counterparts.
                        case ELEM_OKKLUSION_KBV: Kbv = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_OKKLUSION_SBV: Sbv = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_OKKLUSION_TEXTKBV: Textkbv = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_OKKLUSION_TEXTSBV: Textsbv = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_OKKLUSION_FORHOLDNOTE: Okklusionforholdnote = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Diastema and the space values are parsed the same way as the occlusion
                        // measurements, with the same exceptions on text that is not a number.
                        case ELEM_PLADSFORHOLD_DIASTEMA: Diastema = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_SPEESKKURVE: Speeskkurve = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_PLADSFORHOLD_PLADSOKHØJRE: Pladsokhøjre = double.Parse( new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSUKHØJRE: Pladsukhøjre = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSOKFRONT: Pladsokfront = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSUKFRONT: Pladsukfront = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSOKVENSTRE: Pladsokvenstre = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSUKVENSTRE: Pladsukvenstre = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        // Each Bolton code parses into the property with the same suffix.
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3H_OK: Bolton_3h_ok = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2H_OK: Bolton_2h_ok = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1H_OK: Bolton_1h_ok = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1V_OK: Bolton_1v_ok = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2V_OK: Bolton_2v_ok = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3V_OK: Bolton_3v_ok = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3H_UK: Bolton_3h_uk = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2H_UK: Bolton_2h_uk = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1H_UK: Bolton_1h_uk = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_1V_UK: Bolton_1v_uk = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_2V_UK: Bolton_2v_uk = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_BOLTON_3V_UK: Bolton_3v_uk = double.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        // Midlines use int.Parse, so a stored "3" loads as 3, while "3.5" or "3,5"
                        // throws FormatException.
                        case ELEM_OKKLUSION_MIDTLINIE_OK: CenterLineUp = int.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_OKKLUSION_MIDTLINIE_UK: CenterLineLow = int.Parse(new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue); break;
                        case ELEM_PLADSFORHOLD_PLADSFORHOLD_NOTE: Pladsforholdnote = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_FUNKT_PROFILE: Profile = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Lip pairs ELEM_FUNKT_LIP with RESULT_LIP_NOTE and OUTCOME_LIP_NOTE,
                        // using the same two-case pattern as ectopy.
                        case ELEM_FUNKT_LIP:
                            if (Lip == null)
                            {
                                Lip = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Lip = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Lip.SelectedNoteKlassId, Lip.EventSpaceNoteKlassId, Lip.CustomNote);
                            }
                            break;
                        case RESULT_LIP_NOTE:
                            if (Lip == null)
                            {
                                Lip = new OrtoKlassEventSpace("", RESULT_LIP_NOTE, OUTCOME_LIP_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Lip = new OrtoKlassEventSpace(Lip.SelectedKlassId, RESULT_LIP_NOTE, OUTCOME_LIP_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_FUNKT_ANSIGTSHØJDE: Ansigtshøjde = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_FUNKT_LÆBELUKKE: Læbelukke = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Verticalinsicivrelation pairs its ELEM code with
                        // RESULT_VERTICALINCISIV_NOTE and OUTCOME_VERTICALINCISIV_NOTE.
                        case ELEM_FUNKT_VERTICALINSICIVRELATION:
                            if (Verticalinsicivrelation == null)
                            {
                                Verticalinsicivrelation = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Verticalinsicivrelation = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Verticalinsicivrelation.SelectedNoteKlassId, Verticalinsicivrelation.EventSpaceNoteKlassId, Verticalinsicivrelation.CustomNote);
                            }
                            break;
                        case RESULT_VERTICALINCISIV_NOTE:
                            if (Verticalinsicivrelation == null)
                            {
                                Verticalinsicivrelation = new OrtoKlassEventSpace("", RESULT_VERTICALINCISIV_NOTE, OUTCOME_VERTICALINCISIV_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Verticalinsicivrelation = new OrtoKlassEventSpace(Verticalinsicivrelation.SelectedKlassId, RESULT_VERTICALINCISIV_NOTE, OUTCOME_VERTICALINCISIV_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        // Leading pairs ELEM_FUNKT_LEADING with RESULT_LEADING_NOTE and
                        // OUTCOME_LEADING_NOTE.
                        case ELEM_FUNKT_LEADING:
                            if (Leading == null)
                            {
                                Leading = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Leading = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Leading.SelectedNoteKlassId, Leading.EventSpaceNoteKlassId, Leading.CustomNote);
                            }
                            break;
                        case RESULT_LEADING_NOTE:
                            if (Leading == null)
                            {
                                Leading = new OrtoKlassEventSpace("", RESULT_LEADING_NOTE, OUTCOME_LEADING_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Leading = new OrtoKlassEventSpace(Leading.SelectedKlassId, RESULT_LEADING_NOTE, OUTCOME_LEADING_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_FUNKT_LINE: Line = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_FUNKT_LÆBEFANG: Læbefang = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Tmj pairs ELEM_FUNKT_TMJ with RESULT_TMJ_NOTE and OUTCOME_TMJ_NOTE.
                        case ELEM_FUNKT_TMJ:
                            if (Tmj == null)
                            {
                                Tmj = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                Tmj = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    Tmj.SelectedNoteKlassId, Tmj.EventSpaceNoteKlassId, Tmj.CustomNote);
                            }
                            break;
                        case RESULT_TMJ_NOTE:
                            if (Tmj == null)
                            {
                                Tmj = new OrtoKlassEventSpace("", RESULT_TMJ_NOTE, OUTCOME_TMJ_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                Tmj = new OrtoKlassEventSpace(Tmj.SelectedKlassId, RESULT_TMJ_NOTE, OUTCOME_TMJ_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        // TongueFunction pairs its ELEM code with RESULT_TONGUEFUNCTION_NOTE and
                        // OUTCOME_TONGUEFUNCTION_NOTE.
                        case ELEM_FUNKT_TONGUEFUNCTION:
                            if (TongueFunction == null)
                            {
                                TongueFunction = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue);
                            }
                            else
                            {
                                TongueFunction = new OrtoKlassEventSpace(new PrireRel.Journal.ArcheTypes.KlassSimple(vio).KlassIdValue,
                                    TongueFunction.SelectedNoteKlassId, TongueFunction.EventSpaceNoteKlassId, TongueFunction.CustomNote);
                            }
                            break;
                        case RESULT_TONGUEFUNCTION_NOTE:
                            if (TongueFunction == null)
                            {
                                TongueFunction = new OrtoKlassEventSpace("", RESULT_TONGUEFUNCTION_NOTE, OUTCOME_TONGUEFUNCTION_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            else
                            {
                                TongueFunction = new OrtoKlassEventSpace(TongueFunction.SelectedKlassId, RESULT_TONGUEFUNCTION_NOTE, OUTCOME_TONGUEFUNCTION_NOTE,
                                    new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue);
                            }
                            break;
                        case ELEM_FUNKT_NASOLAB: Nasolab = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_FUNKT_LÆBETRAPPE: Læbetrappe = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_FUNKT_MENTALIS: Mentalis = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Asymmetri is read as a binary value, like the indication flags below.
                        case ELEM_FUNKT_ASYMMETRI: Asymmetri = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_FUNKT_VANERSYNKNING: Vanersynkning = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_FUNKT_FUNKTIONANDET: Funktionandet = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_DIAGNOSER_DIAGNOSE: Diagnose = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // Indication flags, read through BinarySimple. The two text indications
                        // are read through StrSimple.
                        case ELEM_INDIKATION_BICARIES: Bicaries = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_BIPARADONT: Biparadont = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_BITRAUME: Bitraume = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_EXSLID: Exslid = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_RODRESORP: Rodresorp = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_SMERTERKÆBELED: Smerterkæbeled = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_TYGGEBESVÆR: Tyggebesvær = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_TALEFEJL: Talefejl = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_PSYKOSOCIAL: Psykosocial = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_PSYKOSOCIALTEKST: Psykosocialtekst = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_INDIKATION_FREMADVANDOKFRONT: Fremadvandokfront = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_SENUDVIKLING: Senudvikling = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_SKÆVKÆBE: Skævkæbe = new PrireRel.Journal.ArcheTypes.BinarySimple(vio).BinaryValue; break;
                        case ELEM_INDIKATION_SÆRLIGEFORHOLD: Særligeforhold = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        // The risk, plan and Epikrise entries are plain text copied from
                        // StringValue.
                        case ELEM_RICISI_BRRRVURDERING: Brrrvurdering = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_BRESVURDERING: Bresvurdering = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_BRPNOBS: Brpnobs = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_BRRROBS: Brrrobs = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_BRESOBS: Bresobs = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_BRRRFORHOLD: Brrrforhold = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_BRESMH: Bresmh = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_RICISI_PHASEGOAL: Phasegoal = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_PLAN_PROGNOSE: Prognose = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_PLAN_EVALUERING: Evaluering = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                        case ELEM_EPIKRISE_EPIKRISE: Epikrise = new PrireRel.Journal.ArcheTypes.StrSimple(vio).StringValue; break;
                    }
                }
            }
        #endregion
    }
}
