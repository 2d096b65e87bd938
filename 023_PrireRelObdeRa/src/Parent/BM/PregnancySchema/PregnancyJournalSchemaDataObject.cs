/*
 * Holds one journal schema's answers in memory and converts them to and from a tree of journal
 * intervention results. The answers are free-text remarks, checkbox flags, an integer, a text
 * value, two dates and two answers of the choices enum. getJournalInterventionResults builds one
 * parent result tagged with RESULT_TYPE and adds one child per field through the StrSimple,
 * KlassSimple, IntegerSimple and DateSimple wrappers; a checkbox only gets a child when it is
 * true. setFromResult walks the children of the first parent result, matches each one on its
 * result type and, for checkboxes, its class id, and then sets the matching property. The
 * inherited hasChanges flag gates the export and is cleared after a load, while the title,
 * documentation date and author are read live from the course's journal entry.
 */
using PrireRel.Journal;
using System;
using System.Collections.Generic;
using PrireRel.ObdeRa.Framework;
using PrireRel.Journal.ArcheTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.General;

namespace PrireRel.ObdeRa.Parent.BM.PregnancySchema
{
    /// <summary>
    /// Extends JournalSchemaDataObject and overrides GetResultType, getJournalInterventionResults
    /// and setFromResult. Every answer property is a plain get/set with no validation and no change
    /// tracking, so setting a property here never touches hasChanges. Whatever sets that flag
    /// decides whether getJournalInterventionResults produces anything at all.
    /// </summary>
    public class PregnancyJournalSchemaDataObject : JournalSchemaDataObject
    {

        /// <summary>
        /// Serves both as the value GetResultType reports and as the ResultType of the single
        /// parent result built by getJournalInterventionResults. Every element code and class id
        /// below begins with this prefix, but they are separate literals. Changing this constant
        /// alone would leave all child codes as they are.
        /// </summary>
        private const string RESULT_TYPE = "TMSAH";

        /// <summary>
        /// In each group the remark text has a code of its own, here TMSAHA021, while all the
        /// group's checkbox elements share one code, here TMSAHA020. Because the code is shared,
        /// the only thing that tells these flags apart is the class id passed to KlassSimple,
        /// TMSAHB007A to F and Z. Those literals appear both in getJournalInterventionResults and
        /// in setFromResult, and the two places must keep each flag paired with the same class id.
        /// Otherwise a saved flag would be read back as a different one.
        /// </summary>
        private const string ELEM_FAMILIEFORHOLD_BEMAERKNINGER = "TMSAHA021";
        private const string ELEM_FAMILIEFORHOLD_ANDET = "TMSAHA020";
        private const string ELEM_FAMILIEFORHOLD_HENVIST = "TMSAHA020";
        private const string ELEM_FAMILIEFORHOLD_HAR_ANBRAGT_BARN = "TMSAHA020";
        private const string ELEM_FAMILIEFORHOLD_MISTET_NAERTSTAAENDE = "TMSAHA020";
        private const string ELEM_FAMILIEFORHOLD_INGEN_BEMAERKNINGER = "TMSAHA020";
        private const string ELEM_FAMILIEFORHOLD_NETVAERK = "TMSAHA020";
        private const string ELEM_FAMILIEFORHOLD_SAERLIGELIVSVILKAAR = "TMSAHA020";

        /// <summary>
        /// Forventninger group: the remark uses TMSAHA019 and the seven flags share TMSAHA008. The
        /// flags are told apart only by the class ids TMSAHB006A to F and TMSAHB006Z that
        /// getJournalInterventionResults writes and setFromResult compares against.
        /// </summary>
        private const string ELEM_FORVENTNINGER_BEMAERKNINGER = "TMSAHA019";
        private const string ELEM_FORVENTNINGER_ANDET = "TMSAHA008";
        private const string ELEM_FORVENTNINGER_HENVIST = "TMSAHA008";
        private const string ELEM_FORVENTNINGER_AMNING = "TMSAHA008";
        private const string ELEM_FORVENTNINGER_FORVENTNINGER_TIL_BARNET = "TMSAHA008";
        private const string ELEM_FORVENTNINGER_FORAELDRENES_OPVAEKST = "TMSAHA008";
        private const string ELEM_FORVENTNINGER_TIL_FORAELDREROLLEN = "TMSAHA008";
        private const string ELEM_FORVENTNINGER_INGEN_BEMAERKNINGER = "TMSAHA008";
        
        /// <summary>
        /// MorsPsykiskeTilstand group: the remark uses TMSAHA017 and the seven flags share
        /// TMSAHA016. Their class ids run from TMSAHB005A to F, plus TMSAHB005Z for the Andet flag,
        /// following the same pairing rule as the groups above.
        /// </summary>
        private const string ELEM_MORS_PSYKISKE_TILSTAND_BEMAERKNINGER = "TMSAHA017";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_ANDET = "TMSAHA016";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_HENVIST = "TMSAHA016";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_BANGE_FOR_FOEDSLEN = "TMSAHA016";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_SOEVNPROBLEMER = "TMSAHA016";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_ANGST = "TMSAHA016";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_KED_AF_DET_TRIST = "TMSAHA016";
        private const string ELEM_MORS_PSYKISKE_TILSTAND_INGEN_BEMAERKNINGER = "TMSAHA016";

        /// <summary>
        /// AktuelGraviditet group: the remark uses TMSAHA015 and the five flags share TMSAHA014.
        /// Their class ids are TMSAHB004A to D and TMSAHB004Z.
        /// </summary>
        private const string ELEM_AKTUEL_GRAVIDITET_BEMAERKNINGER = "TMSAHA015";
        private const string ELEM_AKTUEL_GRAVIDITET_ANDET = "TMSAHA014";
        private const string ELEM_AKTUEL_GRAVIDITET_HENVIST = "TMSAHA014";
        private const string ELEM_AKTUEL_GRAVIDITET_FORAELDRENES_OPLEVELSE_AF_GRAVIDITETEN = "TMSAHA014";
        private const string ELEM_AKTUEL_GRAVIDITET_KOMPLIKATIONER = "TMSAHA014";
        private const string ELEM_AKTUEL_GRAVIDITET_INGEN_KOMPLIKATIONER = "TMSAHA014";

        /// <summary>
        /// KONTAKTER_ANDRE is a remark string under its own code, TMSAHA013.
        /// KONTAKTER_ANDRE_KONTAKTER is a checkbox flag under the shared TMSAHA012 with class id
        /// TMSAHB002Z. Their names differ only by a suffix, but one travels as StrSimple and the
        /// other as KlassSimple. The remaining contact flags use TMSAHB002A to E.
        /// </summary>
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_ANDRE = "TMSAHA013";
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_ANDRE_KONTAKTER = "TMSAHA012";
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_DELTAGET_I_FORAELDREFORBEREDELSE = "TMSAHA012";
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_SAGSBEHANDLER = "TMSAHA012";
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_SPECIALLAEGE = "TMSAHA012";
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_EGEN_LAEGE = "TMSAHA012";
        private const string ELEM_AKTUEL_GRAVIDITET_KONTAKTER_JORDMODER = "TMSAHA012";

        /// <summary>
        /// The expected length, planned place and due date are single-valued, so each has its own
        /// code and is written as IntegerSimple, StrSimple and DateSimple respectively. The
        /// Hjemmefoedsel and Klinik flags share TMSAHA022 and are told apart by the class ids
        /// TMSAHB009A and TMSAHB009B.
        /// </summary>
        private const string ELEM_AKTUEL_GRAVIDITET_FORVENTET_INDLAEGGELSESLAENGDE = "TMSAHA011";
        private const string ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED = "TMSAHA010";
        private const string ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED_KLINIK = "TMSAHA022";
        private const string ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED_HJEMMEFOEDSEL = "TMSAHA022";
        private const string ELEM_AKTUEL_GRAVIDITET_TERMIN = "TMSAHA009";

        /// <summary>
        /// TidligereFoedsler group: a remark, four flags sharing TMSAHA007 with class ids
        /// TMSAHB003A to C and TMSAHB003Z, and ELEM_TIDLIGERE_FOEDSLER. That last element does not
        /// carry a flag; it carries the PreviousBirths answer encoded as one of the
        /// CONST_PREVIOUS_BIRTHS class ids.
        /// </summary>
        private const string ELEM_TIDLIGERE_FOEDSLER_BEMAERKNINGER = "TMSAHA008";
        private const string ELEM_TIDLIGERE_FOEDSLER_ANDET = "TMSAHA007";
        private const string ELEM_TIDLIGERE_FOEDSLER_HAR_MISTET_BARN = "TMSAHA007";
        private const string ELEM_TIDLIGERE_FOEDSLER_KOMPLIKATIONER = "TMSAHA007";
        private const string ELEM_TIDLIGERE_FOEDSLER_INGEN_KOMPLIKATIONER = "TMSAHA007";
        private const string ELEM_TIDLIGERE_FOEDSLER = "TMSAHA006";
        /// <summary>
        /// TidligereGraviditeter group: a remark under TMSAHA005 and four flags sharing TMSAHA004
        /// with class ids TMSAHB001A to C and TMSAHB001Z. ELEM_TIDLIGERE_GRAVIDITETER, TMSAHA003,
        /// carries the PreviousPregnancies answer as a class id.
        /// </summary>
        private const string ELEM_TIDLIGERE_GRAVIDITETER_BEMAERKNINGER = "TMSAHA005";
        private const string ELEM_TIDLIGERE_GRAVIDITETER_ANDET = "TMSAHA004";
        private const string ELEM_TIDLIGERE_GRAVIDITETER_FYSISKE_KOMPLIKATIONER = "TMSAHA004";
        private const string ELEM_TIDLIGERE_GRAVIDITETER_PSYKISKE_KOMPLIKATIONER = "TMSAHA004";
        private const string ELEM_TIDLIGERE_GRAVIDITETER_INGEN_KOMPLIKATIONER = "TMSAHA004";
        private const string ELEM_TIDLIGERE_GRAVIDITETER = "TMSAHA003";

        /// <summary>
        /// The three TilStede flags share TMSAHA002. Mor, Far and Andre are written with the class
        /// ids TMSAHB008A, TMSAHB008B and TMSAHB008C, and each is written only when it is true.
        /// </summary>
        private const string ELEM_TIL_STEDE_ANDRE = "TMSAHA002";
        private const string ELEM_TIL_STEDE_FAR = "TMSAHA002";
        private const string ELEM_TIL_STEDE_MOR = "TMSAHA002";

        /// <summary>
        /// The code of the DokumenteretDato element, which is always written as a DateSimple and is
        /// the last child of the export.
        /// </summary>
        private const string ELEM_DOKUMENTERET_DATO = "TMSAHA001";

        /// <summary>
        /// Three class ids for the PreviousPregnancies answer. getJournalInterventionResults maps
        /// choices.yes, no and dontknow to the A, B and C ids, and setFromResult maps them back.
        /// Any other enum value writes nothing, and any other class id reads as nothing. For
        /// example, PreviousPregnancies = no gives a child under TMSAHA003 with TMSAHB010B, and
        /// loading that child sets PreviousPregnancies back to no.
        /// </summary>
        private const string CONST_PREVIOUS_PREGNANCIES_YES = "TMSAHB010A";
        private const string CONST_PREVIOUS_PREGNANCIES_NO = "TMSAHB010B";
        private const string CONST_PREVIOUS_PREGNANCIES_NOT_ANSWERED = "TMSAHB010C";

        /// <summary>
        /// The same three-way mapping for PreviousBirths, written under TMSAHA006. For example,
        /// dontknow is stored as TMSAHB011C and loading TMSAHB011C restores dontknow.
        /// </summary>
        private const string CONST_PREVIOUS_BIRTHS_YES = "TMSAHB011A";
        private const string CONST_PREVIOUS_BIRTHS_NO = "TMSAHB011B";
        private const string CONST_PREVIOUS_BIRTHS_NOT_ANSWERED = "TMSAHB011C";

        /// <summary>
        /// Backing fields grouped like the element codes. Strings start as null and flags start as
        /// false. A null remark is still handed to StrSimple on export, and a false flag is
        /// represented by the absence of its child.
        /// </summary>
        private string _familieforholdBemaerkninger;
        private bool _familieforholdAndet;
        private bool _familieforholdHenvist;
        private bool _familieforholdHarAnbragtBarn;
        private bool _familieforholdMistetNaertstaaende;
        private bool _familieforholdIngenBemaerkninger;

        private string _forventningerBemaerkninger;
        private bool _forventningerAndet;
        private bool _forventningerHenvist;
        private bool _forventningerAmning;
        private bool _forventningerForventningerTilBarnet;
        private bool _forventningerForaeldrenesOpvaekst;
        private bool _forventningerTilForaeldrerollen;
        private bool _forventningerIngenBemaerkninger;

        private string _morsPsykiskeTilstandBemaerkninger;
        private bool _morsPsykiskeTilstandAndet;
        private bool _morsPsykiskeTilstandHenvist;
        private bool _morsPsykiskeTilstandBangeForFoedslen;
        private bool _morsPsykiskeTilstandSoevnproblemer;
        private bool _morsPsykiskeTilstandAngst;
        private bool _morsPsykiskeTilstandKedAfDetTrist;
        private bool _morsPsykiskeTilstandIngenBemaerkninger;

        private string _aktuelGraviditetBemaerkninger;
        private bool _aktuelGraviditetAndet;
        private bool _aktuelGraviditetHenvist;
        private bool _aktuelGraviditetForaeldrenesOplevelseAfGraviditeten;
        private bool _aktuelGraviditetKomplikationer;
        private bool _aktuelGraviditetIngenKomplikationer;

        /// <summary>
        /// Although it sits in the contacts group, this field is text: it holds the group's free
        /// remark stored under TMSAHA013, not a checkbox.
        /// </summary>
        private string _aktuelGraviditetKontakterAndre;
        private bool _aktuelGraviditetKontakterAndreKontakter;
        private bool _aktuelGraviditetKontakterDeltagetIForaeldreforberedelse;
        private bool _aktuelGraviditetKontakterSagsbehandler;
        private bool _aktuelGraviditetKontakterSpeciallaege;
        private bool _aktuelGraviditetKontakterEgenLaege;
        private bool _aktuelGraviditetKontakterJordmoder;

        /// <summary>
        /// These start at 0, null and default(DateTime), which is DateTime.MinValue.
        /// getJournalInterventionResults always writes all three, so a schema that never had them
        /// set exports 0, null and DateTime.MinValue. setFromResult only overwrites them when the
        /// matching element is present.
        /// </summary>
        private int _aktuelGraviditetForventetIndlaeggelseslaengde;
        private string _aktuelGraviditetPlanlagtFoedested;
        private DateTime _aktuelGraviditetTermin;

        private string _tidligereFoedslerBemaerkninger;
        private bool _tidligereFoedslerAndet;
        private bool _tidligereFoedslerHarMistetBarn;
        private bool _tidligereFoedslerKomplikationer;
        private bool _tidligereFoedslerIngenKomplikationer;

        private string _tidligereGraviditeterBemaerkninger;
        private bool _tidligereGraviditeterAndet;
        private bool _tidligereGraviditeterPsykiskeKomplikationer;
        private bool _tidligereGraviditeterFysiskeKomplikationer;
        private bool _tidligereGraviditeterIngenKomplikationer;

        private bool _tilStedeAndre;
        private bool _tilStedeFar;
        private bool _tilStedeMor;

        /// <summary>
        /// Stored in the schema and exported under TMSAHA001. This is independent of Documented,
        /// which is read from the course's journal entry and never from this field.
        /// </summary>
        private DateTime _dokumenteretDato;

        private bool _hasNotBeenSaved;

        public bool HasNotBeenSaved
        {
            get
            {
                return _hasNotBeenSaved;
            }
            set
            {
                _hasNotBeenSaved = value;
            }
        }

        /// <summary>
        /// Builds a title from Documented formatted as two-digit day, two-digit month and
        /// four-digit year joined by hyphens, then " af: " and DocumentedByInitials. An entry
        /// documented on day 7 of month 4 by someone with initials AB gives "07-04-" plus the year
        /// and " af: AB". Both parts fetch the journal entry, so the getter throws the same
        /// exception as Documented when the course has none.
        /// </summary>
        public string SkemaTitel
        {
            get
            {
                return Documented.ToString("dd-MM-yyyy") + " af: " + DocumentedByInitials;
            }
        }

        /// <summary>
        /// Fetches the journal entry through Course on every read, with no caching, and throws
        /// System.Exception when there is none. Otherwise it returns the Value of the entry's
        /// InterventionStatusDocumented, so this getter can fail both for a missing entry and for
        /// whatever Value does when that status is empty.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                // First make sure we have a foreign key to a journal-entry
                JournalEntryObject jeo = Course.getJournalEntryObject();
                if (jeo == null)
                {
                    throw new System.Exception("The pregnancy-schema selected is not associated with a course.");
                }
                return jeo.InterventionStatusDocumented.Value;
            }
        }


        /// <summary>
        /// Looks up the person whose id is DocumentedBy through the person data manager and casts
        /// the result to DentistObject. A null lookup result yields "?", so the title can still be
        /// built for an unknown id. The cast is a direct cast, so an object of another type raises
        /// an InvalidCastException instead of giving "?". Any exception from DocumentedBy also
        /// propagates from here.
        /// </summary>
        public string DocumentedByInitials
        {

            get
            {
                DentistObject created;

                created = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(DocumentedBy);
                if (created == null) return "?";

                return created.Initials;

            }
        }
        /// <summary>
        /// Same journal-entry lookup and exception as Documented. Returns the entry's
        /// InterventionStatusDocumentedBy converted with ToString, which DocumentedByInitials then
        /// uses as the lookup id.
        /// </summary>
        public string DocumentedBy
        {
            get
            {
                // First make sure we have a foreign key to a journal-entry
                JournalEntryObject jeo = Course.getJournalEntryObject();
                if (jeo == null)
                {
                    throw new System.Exception("The pregnancy-schema selected is not associated with a course.");
                }
                return jeo.InterventionStatusDocumentedBy.ToString();
            }
        }

        /// <summary>
        /// Supplies RESULT_TYPE to the base class, the same value used as the parent ResultType in
        /// getJournalInterventionResults.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }
       
        /// <summary>
        /// The Hjemme and Klinik flags are independent booleans. Nothing here keeps them exclusive,
        /// so both, either or neither can be set, and each true flag becomes its own child under
        /// TMSAHA022.
        /// </summary>
        private bool _aktuelGraviditetFoedestedHjemme;

        public bool AktuelGraviditetPlanlagtFoedestedHjemme
        {
            get { return _aktuelGraviditetFoedestedHjemme; }
            set { _aktuelGraviditetFoedestedHjemme = value; }
        }
        private bool _aktuelGraviditetFoedestedKlinik;

        public bool AktuelGraviditetPlanlagtFoedestedKlinik
        {
            get { return _aktuelGraviditetFoedestedKlinik; }
            set { _aktuelGraviditetFoedestedKlinik = value; }
        }
        /// <summary>
        /// Netvaerk and SaerligeLivsvilkaar belong to the Familieforhold group and share its code
        /// TMSAHA020, with class ids TMSAHB007E and TMSAHB007F. They are declared apart from the
        /// other family fields, and setFromResult checks them late in its chain.
        /// </summary>
        private bool _familieForholdNetvaerk;

        public bool FamilieforholdNetvaerk
        {
            get { return _familieForholdNetvaerk; }
            set { _familieForholdNetvaerk = value; }
        }
        private bool _familieForholdSaerligeLivsvilkaar;

        public bool FamilieforholdSaerligeLivsvilkaar
        {
            get { return _familieForholdSaerligeLivsvilkaar; }
            set { _familieForholdSaerligeLivsvilkaar = value; }
        }
        /// <summary>
        /// Written on every export under TMSAHA021, even when null or empty. On load it is replaced
        /// only if a TMSAHA021 element is present.
        /// </summary>
        public string FamilieforholdBemaerkninger
        {
            get
            {
                return _familieforholdBemaerkninger;
            }
            set
            {
                _familieforholdBemaerkninger = value;
            }
        }

        public bool FamilieforholdAndet
        {
            get
            {
                return _familieforholdAndet;
            }
            set
            {
                _familieforholdAndet = value;
            }
        }

        public bool FamilieforholdHenvist
        {
            get
            {
                return _familieforholdHenvist;
            }
            set
            {
                _familieforholdHenvist = value;
            }
        }

        public bool FamilieforholdHarAnbragtBarn
        {
            get
            {
                return _familieforholdHarAnbragtBarn;
            }
            set
            {
                _familieforholdHarAnbragtBarn = value;
            }
        }

        public bool FamilieforholdMistetNaertstaaende
        {
            get
            {
                return _familieforholdMistetNaertstaaende;
            }
            set
            {
                _familieforholdMistetNaertstaaende = value;
            }
        }

        /// <summary>
        /// IngenBemaerkninger and the other Familieforhold flags are separate booleans. Setting one
        /// never clears another, so a schema can carry this flag together with problem flags, and
        /// all of them are exported.
        /// </summary>
        public bool FamilieforholdIngenBemaerkninger
        {
            get
            {
                return _familieforholdIngenBemaerkninger;
            }
            set
            {
                _familieforholdIngenBemaerkninger = value;
            }
        }
        /// <summary>
        /// Remark of the Forventninger group, exported under TMSAHA019 on every save.
        /// </summary>
        public string ForventningerBemaerkninger
        {
            get
            {
                return _forventningerBemaerkninger;
            }
            set
            {
                _forventningerBemaerkninger = value;
            }
        }

        public bool ForventningerAndet
        {
            get
            {
                return _forventningerAndet;
            }
            set
            {
                _forventningerAndet = value;
            }
        }

        public bool ForventningerHenvist
        {
            get
            {
                return _forventningerHenvist;
            }
            set
            {
                _forventningerHenvist = value;
            }
        }

        public bool ForventningerAmning
        {
            get
            {
                return _forventningerAmning;
            }
            set
            {
                _forventningerAmning = value;
            }
        }

        public bool ForventningerForventningerTilBarnet
        {
            get
            {
                return _forventningerForventningerTilBarnet;
            }
            set
            {
                _forventningerForventningerTilBarnet = value;
            }
        }

        public bool ForventningerForaeldrenesOpvaekst
        {
            get
            {
                return _forventningerForaeldrenesOpvaekst;
            }
            set
            {
                _forventningerForaeldrenesOpvaekst = value;
            }
        }

        public bool ForventningerTilForaeldrerollen
        {
            get
            {
                return _forventningerTilForaeldrerollen;
            }
            set
            {
                _forventningerTilForaeldrerollen = value;
            }
        }

        /// <summary>
        /// Like the other IngenBemaerkninger flags, this is only a checkbox value with no link to
        /// the Forventninger remark or the other Forventninger flags.
        /// </summary>
        public bool ForventningerIngenBemaerkninger
        {
            get
            {
                return _forventningerIngenBemaerkninger;
            }
            set
            {
                _forventningerIngenBemaerkninger = value;
            }
        }
        /// <summary>
        /// Remark of the MorsPsykiskeTilstand group, always exported under TMSAHA017.
        /// </summary>
        public string MorsPsykiskeTilstandBemaerkninger
        {
            get
            {
                return _morsPsykiskeTilstandBemaerkninger;
            }
            set
            {
                _morsPsykiskeTilstandBemaerkninger = value;
            }
        }

        public bool MorsPsykiskeTilstandAndet
        {
            get
            {
                return _morsPsykiskeTilstandAndet;
            }
            set
            {
                _morsPsykiskeTilstandAndet = value;
            }
        }

        public bool MorsPsykiskeTilstandHenvist
        {
            get
            {
                return _morsPsykiskeTilstandHenvist;
            }
            set
            {
                _morsPsykiskeTilstandHenvist = value;
            }
        }

        public bool MorsPsykiskeTilstandBangeForFoedslen
        {
            get
            {
                return _morsPsykiskeTilstandBangeForFoedslen;
            }
            set
            {
                _morsPsykiskeTilstandBangeForFoedslen = value;
            }
        }

        public bool MorsPsykiskeTilstandSoevnproblemer
        {
            get
            {
                return _morsPsykiskeTilstandSoevnproblemer;
            }
            set
            {
                _morsPsykiskeTilstandSoevnproblemer = value;
            }
        }

        public bool MorsPsykiskeTilstandAngst
        {
            get
            {
                return _morsPsykiskeTilstandAngst;
            }
            set
            {
                _morsPsykiskeTilstandAngst = value;
            }
        }

        public bool MorsPsykiskeTilstandKedAfDetTrist
        {
            get
            {
                return _morsPsykiskeTilstandKedAfDetTrist;
            }
            set
            {
                _morsPsykiskeTilstandKedAfDetTrist = value;
            }
        }

        public bool MorsPsykiskeTilstandIngenBemaerkninger
        {
            get
            {
                return _morsPsykiskeTilstandIngenBemaerkninger;
            }
            set
            {
                _morsPsykiskeTilstandIngenBemaerkninger = value;
            }
        }
        /// <summary>
        /// Remark of the AktuelGraviditet group, always exported under TMSAHA015.
        /// </summary>
        public string AktuelGraviditetBemaerkninger
        {
            get
            {
                return _aktuelGraviditetBemaerkninger;
            }
            set
            {
                _aktuelGraviditetBemaerkninger = value;
            }
        }

        public bool AktuelGraviditetAndet
        {
            get
            {
                return _aktuelGraviditetAndet;
            }
            set
            {
                _aktuelGraviditetAndet = value;
            }
        }

        public bool AktuelGraviditetHenvist
        {
            get
            {
                return _aktuelGraviditetHenvist;
            }
            set
            {
                _aktuelGraviditetHenvist = value;
            }
        }

        public bool AktuelGraviditetForaeldrenesOplevelseAfGraviditeten
        {
            get
            {
                return _aktuelGraviditetForaeldrenesOplevelseAfGraviditeten;
            }
            set
            {
                _aktuelGraviditetForaeldrenesOplevelseAfGraviditeten = value;
            }
        }

        /// <summary>
        /// Komplikationer and IngenKomplikationer are separate flags with class ids TMSAHB004B and
        /// TMSAHB004A. Both can be true at once, and both are then exported and read back as true.
        /// </summary>
        public bool AktuelGraviditetKomplikationer
        {
            get
            {
                return _aktuelGraviditetKomplikationer;
            }
            set
            {
                _aktuelGraviditetKomplikationer = value;
            }
        }

        public bool AktuelGraviditetIngenKomplikationer
        {
            get
            {
                return _aktuelGraviditetIngenKomplikationer;
            }
            set
            {
                _aktuelGraviditetIngenKomplikationer = value;
            }
        }
        /// <summary>
        /// Text value, not a flag, written as StrSimple under TMSAHA013. Compare it with
        /// AktuelGraviditetKontakterAndreKontakter, which is the checkbox.
        /// </summary>
        public string AktuelGraviditetKontakterAndre
        {
            get
            {
                return _aktuelGraviditetKontakterAndre;
            }
            set
            {
                _aktuelGraviditetKontakterAndre = value;
            }
        }

        public bool AktuelGraviditetKontakterAndreKontakter
        {
            get
            {
                return _aktuelGraviditetKontakterAndreKontakter;
            }
            set
            {
                _aktuelGraviditetKontakterAndreKontakter = value;
            }
        }

        public bool AktuelGraviditetKontakterDeltagetIForaeldreforberedelse
        {
            get
            {
                return _aktuelGraviditetKontakterDeltagetIForaeldreforberedelse;
            }
            set
            {
                _aktuelGraviditetKontakterDeltagetIForaeldreforberedelse = value;
            }
        }

        public bool AktuelGraviditetKontakterSagsbehandler
        {
            get
            {
                return _aktuelGraviditetKontakterSagsbehandler;
            }
            set
            {
                _aktuelGraviditetKontakterSagsbehandler = value;
            }
        }

        public bool AktuelGraviditetKontakterSpeciallaege
        {
            get
            {
                return _aktuelGraviditetKontakterSpeciallaege;
            }
            set
            {
                _aktuelGraviditetKontakterSpeciallaege = value;
            }
        }

        public bool AktuelGraviditetKontakterEgenLaege
        {
            get
            {
                return _aktuelGraviditetKontakterEgenLaege;
            }
            set
            {
                _aktuelGraviditetKontakterEgenLaege = value;
            }

        }

        public bool AktuelGraviditetKontakterJordmoder
        {
            get
            {
                return _aktuelGraviditetKontakterJordmoder;
            }
            set
            {
                _aktuelGraviditetKontakterJordmoder = value;
            }
        }
        /// <summary>
        /// No range check: any int, including 0 and negative values, is stored and exported as
        /// IntegerSimple under TMSAHA011. It stays 0 when never set and when no TMSAHA011 element
        /// is loaded.
        /// </summary>
        public int AktuelGraviditetForventetIndlaeggelseslaengde
        {
            get
            {
                return _aktuelGraviditetForventetIndlaeggelseslaengde;
            }
            set
            {
                _aktuelGraviditetForventetIndlaeggelseslaengde = value;
            }
        }

        /// <summary>
        /// Free text under TMSAHA010, kept separately from the Hjemme and Klinik flags. Nothing
        /// here derives one from the other.
        /// </summary>
        public string AktuelGraviditetPlanlagtFoedested
        {
            get
            {
                return _aktuelGraviditetPlanlagtFoedested;
            }
            set
            {
                _aktuelGraviditetPlanlagtFoedested = value;
            }
        }

        /// <summary>
        /// Exported as DateSimple under TMSAHA009 on every save, so an unset value goes out as
        /// DateTime.MinValue.
        /// </summary>
        public DateTime AktuelGraviditetTermin
        {
            get
            {
                return _aktuelGraviditetTermin;
            }
            set
            {
                _aktuelGraviditetTermin = value;
            }
        }


        public string TidligereFoedslerBemaerkninger
        {
            get
            {
                return _tidligereFoedslerBemaerkninger;
            }
            set
            {
                _tidligereFoedslerBemaerkninger = value;
            }
        }

        public bool TidligereFoedslerAndet
        {
            get
            {
                return _tidligereFoedslerAndet;
            }
            set
            {
                _tidligereFoedslerAndet = value;
            }
        }

        public bool TidligereFoedslerHarMistetBarn
        {
            get
            {
                return _tidligereFoedslerHarMistetBarn;
            }
            set
            {
                _tidligereFoedslerHarMistetBarn = value;
            }
        }

        public bool TidligereFoedslerKomplikationer
        {
            get
            {
                return _tidligereFoedslerKomplikationer;
            }
            set
            {
                _tidligereFoedslerKomplikationer = value;
            }
        }

        public bool TidligereFoedslerIngenKomplikationer
        {
            get
            {
                return _tidligereFoedslerIngenKomplikationer;
            }
            set
            {
                _tidligereFoedslerIngenKomplikationer = value;
            }
        }

        /// <summary>
        /// Starts at the enum's default value. Only yes, no and dontknow produce a TMSAHA006 child
        /// on export. On load it changes only when a TMSAHA006 element carries one of the three
        /// CONST_PREVIOUS_BIRTHS class ids.
        /// </summary>
        public ObdeRa.Framework.choices PreviousBirths { get; set; }

        /// <summary>
        /// Remark of the TidligereGraviditeter group, exported under TMSAHA005 on every save.
        /// </summary>
        public string TidligereGraviditeterBemaerkninger
        {
            get
            {
                return _tidligereGraviditeterBemaerkninger;
            }
            set
            {
                _tidligereGraviditeterBemaerkninger = value;
            }
        }

        public bool TidligereGraviditeterAndet
        {
            get
            {
                return _tidligereGraviditeterAndet;
            }
            set
            {
                _tidligereGraviditeterAndet = value;
            }
        }

        public bool TidligereGraviditeterPsykiskeKomplikationer
        {
            get
            {
                return _tidligereGraviditeterPsykiskeKomplikationer;
            }
            set
            {
                _tidligereGraviditeterPsykiskeKomplikationer = value;
            }
        }

        public bool TidligereGraviditeterFysiskeKomplikationer
        {
            get
            {
                return _tidligereGraviditeterFysiskeKomplikationer;
            }
            set
            {
                _tidligereGraviditeterFysiskeKomplikationer = value;
            }
        }

        public bool TidligereGraviditeterIngenKomplikationer
        {
            get
            {
                return _tidligereGraviditeterIngenKomplikationer;
            }
            set
            {
                _tidligereGraviditeterIngenKomplikationer = value;
            }
        }

        /// <summary>
        /// Same rules as PreviousBirths, using TMSAHA003 and the CONST_PREVIOUS_PREGNANCIES class
        /// ids.
        /// </summary>
        public ObdeRa.Framework.choices PreviousPregnancies { get; set; }

        /// <summary>
        /// The TilStede flags are independent booleans, each exported only when true.
        /// </summary>
        public bool TilStedeAndre
        {
            get
            {
                return _tilStedeAndre;
            }
            set
            {
                _tilStedeAndre = value;
            }
        }

        public bool TilStedeFar
        {
            get
            {
                return _tilStedeFar;
            }
            set
            {
                _tilStedeFar = value;
            }
        }

        public bool TilStedeMor
        {
            get
            {
                return _tilStedeMor;
            }
            set
            {
                _tilStedeMor = value;
            }
        }

        /// <summary>
        /// Stored in this object and exported under TMSAHA001. The title and the Documented
        /// property do not use it; they read the journal entry instead.
        /// </summary>
        public DateTime DokumenteretDato
        {
            get
            {
                return _dokumenteretDato;
            }
            set
            {
                _dokumenteretDato = value;
            }
        }

        /// <summary>
        /// Returns an empty array when hasChanges is false. Otherwise it returns a one-element
        /// array holding a parent result of type RESULT_TYPE whose SubResults are built in a fixed
        /// group order. Eleven children are always present: eight StrSimple text values, one
        /// IntegerSimple and two DateSimple dates. Each true flag adds one KlassSimple, and each
        /// answered three-way question adds one more. For example, with only FamilieforholdHenvist
        /// and TilStedeMor true and both choice properties outside yes, no and dontknow, the parent
        /// gets 13 children.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            if (hasChanges)
            {
                // The parent takes RESULT_TYPE as its ResultType and gets a fresh list, so each
                // call builds a new tree from the current property values.
                JournalInterventionResultObject jiro = new JournalInterventionResultObject();
                jiro.ResultType = RESULT_TYPE;
                jiro.SubResults = new List<JournalInterventionResultObject>();

                // _familieForhold
                jiro.SubResults.Add(new StrSimple(ELEM_FAMILIEFORHOLD_BEMAERKNINGER, this.FamilieforholdBemaerkninger).Result);

                // Every flag in the group is written under the same ELEM code, and the literal
                // class id is what identifies it. The same literal must appear in the matching
                // check in setFromResult.
                if (FamilieforholdAndet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_ANDET, "TMSAHB007Z").Result);
                }
                if (FamilieforholdHenvist)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_HENVIST, "TMSAHB007D").Result);
                }
                if (FamilieforholdHarAnbragtBarn)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_HAR_ANBRAGT_BARN, "TMSAHB007C").Result);
                }
                if (FamilieforholdMistetNaertstaaende)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_MISTET_NAERTSTAAENDE, "TMSAHB007B").Result);
                }
                if (FamilieforholdIngenBemaerkninger)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_INGEN_BEMAERKNINGER, "TMSAHB007A").Result);
                }
                if (FamilieforholdNetvaerk)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_NETVAERK, "TMSAHB007E").Result);
                }
                if (FamilieforholdSaerligeLivsvilkaar)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FAMILIEFORHOLD_SAERLIGELIVSVILKAAR, "TMSAHB007F").Result);
                }

                // _forventninger
                jiro.SubResults.Add(new StrSimple(ELEM_FORVENTNINGER_BEMAERKNINGER, this.ForventningerBemaerkninger).Result);

                if (ForventningerAndet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_ANDET, "TMSAHB006Z").Result);
                }
                if (ForventningerHenvist)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_HENVIST, "TMSAHB006F").Result);
                }
                if (ForventningerAmning)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_AMNING, "TMSAHB006E").Result);
                }
                if (ForventningerForventningerTilBarnet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_FORVENTNINGER_TIL_BARNET, "TMSAHB006D").Result);
                }
                if (ForventningerForaeldrenesOpvaekst)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_FORAELDRENES_OPVAEKST, "TMSAHB006C").Result);
                }
                if (ForventningerTilForaeldrerollen)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_TIL_FORAELDREROLLEN, "TMSAHB006B").Result);
                }
                if (ForventningerIngenBemaerkninger)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_FORVENTNINGER_INGEN_BEMAERKNINGER, "TMSAHB006A").Result);
                }

                // _morsPsykiskeTilstand
                jiro.SubResults.Add(new StrSimple(ELEM_MORS_PSYKISKE_TILSTAND_BEMAERKNINGER, this.MorsPsykiskeTilstandBemaerkninger).Result);

                if (MorsPsykiskeTilstandAndet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_ANDET, "TMSAHB005Z").Result);
                }
                if (MorsPsykiskeTilstandHenvist)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_HENVIST, "TMSAHB005F").Result);
                }
                if (MorsPsykiskeTilstandBangeForFoedslen)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_BANGE_FOR_FOEDSLEN, "TMSAHB005E").Result);
                }
                if (MorsPsykiskeTilstandSoevnproblemer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_SOEVNPROBLEMER, "TMSAHB005D").Result);
                }
                if (MorsPsykiskeTilstandAngst)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_ANGST, "TMSAHB005C").Result);
                }
                if (MorsPsykiskeTilstandKedAfDetTrist)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_KED_AF_DET_TRIST, "TMSAHB005B").Result);
                }
                if (MorsPsykiskeTilstandIngenBemaerkninger)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MORS_PSYKISKE_TILSTAND_INGEN_BEMAERKNINGER, "TMSAHB005A").Result);
                }

                // _aktuelGraviditet
                jiro.SubResults.Add(new StrSimple(ELEM_AKTUEL_GRAVIDITET_BEMAERKNINGER, this.AktuelGraviditetBemaerkninger).Result);

                if (AktuelGraviditetAndet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_ANDET, "TMSAHB004Z").Result);
                }
                if (AktuelGraviditetHenvist)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_HENVIST, "TMSAHB004D").Result);
                }
                if (AktuelGraviditetForaeldrenesOplevelseAfGraviditeten)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_FORAELDRENES_OPLEVELSE_AF_GRAVIDITETEN, "TMSAHB004C").Result);
                }
                if (AktuelGraviditetKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KOMPLIKATIONER, "TMSAHB004B").Result);
                }
                if (AktuelGraviditetIngenKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_INGEN_KOMPLIKATIONER, "TMSAHB004A").Result);
                }
                // Hjemme and Klinik share the TMSAHA022 code. Setting both writes two children,
                // and setFromResult restores both, since it tells them apart by class id.
                if (AktuelGraviditetPlanlagtFoedestedHjemme)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED_HJEMMEFOEDSEL, "TMSAHB009A").Result);
                }
                if (AktuelGraviditetPlanlagtFoedestedKlinik)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED_KLINIK, "TMSAHB009B").Result);
                }

                // _aktuelGraviditet_kontakter
                jiro.SubResults.Add(new StrSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_ANDRE, this.AktuelGraviditetKontakterAndre).Result);

                if (AktuelGraviditetKontakterAndreKontakter)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_ANDRE_KONTAKTER, "TMSAHB002Z").Result);
                }
                if (AktuelGraviditetKontakterDeltagetIForaeldreforberedelse)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_DELTAGET_I_FORAELDREFORBEREDELSE, "TMSAHB002E").Result);
                }
                if (AktuelGraviditetKontakterSagsbehandler)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_SAGSBEHANDLER, "TMSAHB002D").Result);
                }
                if (AktuelGraviditetKontakterSpeciallaege)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_SPECIALLAEGE, "TMSAHB002C").Result);
                }
                if (AktuelGraviditetKontakterEgenLaege)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_EGEN_LAEGE, "TMSAHB002B").Result);
                }
                if (AktuelGraviditetKontakterJordmoder)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_AKTUEL_GRAVIDITET_KONTAKTER_JORDMODER, "TMSAHB002A").Result);
                }


                // The integer, the place text and the due date are written every time, so an unset
                // schema exports 0, null and DateTime.MinValue rather than leaving them out.
                jiro.SubResults.Add(new IntegerSimple(ELEM_AKTUEL_GRAVIDITET_FORVENTET_INDLAEGGELSESLAENGDE, this.AktuelGraviditetForventetIndlaeggelseslaengde).Result);
                jiro.SubResults.Add(new StrSimple(ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED, this.AktuelGraviditetPlanlagtFoedested).Result);
                jiro.SubResults.Add(new DateSimple(ELEM_AKTUEL_GRAVIDITET_TERMIN, this.AktuelGraviditetTermin).Result);

                // _tidligere_foedsler
                jiro.SubResults.Add(new StrSimple(ELEM_TIDLIGERE_FOEDSLER_BEMAERKNINGER, this.TidligereFoedslerBemaerkninger).Result);

                if (TidligereFoedslerAndet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER_ANDET, "TMSAHB003Z").Result);
                }
                if (TidligereFoedslerHarMistetBarn)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER_HAR_MISTET_BARN, "TMSAHB003C").Result);
                }
                if (TidligereFoedslerKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER_KOMPLIKATIONER, "TMSAHB003B").Result);
                }
                if (TidligereFoedslerIngenKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER_INGEN_KOMPLIKATIONER, "TMSAHB003A").Result);
                }

                // Encodes PreviousBirths as a class id under TMSAHA006. The default branch writes
                // nothing, so an enum value outside yes, no and dontknow leaves the question
                // absent from the export.
                switch (PreviousBirths)
                {
                    case ObdeRa.Framework.choices.yes:
                        jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER, CONST_PREVIOUS_BIRTHS_YES).Result);
                        break;
                    case ObdeRa.Framework.choices.no:
                        jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER, CONST_PREVIOUS_BIRTHS_NO).Result);
                        break;
                    case ObdeRa.Framework.choices.dontknow:
                        jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_FOEDSLER, CONST_PREVIOUS_BIRTHS_NOT_ANSWERED).Result);
                        break;
                    default:
                        break;
                }

                // _tidligere_graviditeter
                jiro.SubResults.Add(new StrSimple(ELEM_TIDLIGERE_GRAVIDITETER_BEMAERKNINGER, this.TidligereGraviditeterBemaerkninger).Result);

                if (TidligereGraviditeterAndet)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER_ANDET, "TMSAHB001Z").Result);
                }
                if (TidligereGraviditeterPsykiskeKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER_PSYKISKE_KOMPLIKATIONER, "TMSAHB001C").Result);
                }
                if (TidligereGraviditeterFysiskeKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER_FYSISKE_KOMPLIKATIONER, "TMSAHB001B").Result);
                }
                if (TidligereGraviditeterIngenKomplikationer)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER_INGEN_KOMPLIKATIONER, "TMSAHB001A").Result);
                }

                // The same encoding for PreviousPregnancies under TMSAHA003. A value outside the
                // three handled cases again produces no child.
                switch (PreviousPregnancies)
                {
                    case ObdeRa.Framework.choices.yes:
                        jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER, CONST_PREVIOUS_PREGNANCIES_YES).Result);
                        break;
                    case ObdeRa.Framework.choices.no:
                        jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER, CONST_PREVIOUS_PREGNANCIES_NO).Result);
                        break;
                    case ObdeRa.Framework.choices.dontknow:
                        jiro.SubResults.Add(new KlassSimple(ELEM_TIDLIGERE_GRAVIDITETER, CONST_PREVIOUS_PREGNANCIES_NOT_ANSWERED).Result);
                        break;
                    default:
                        break;
                }
                // _tilStede
                if (TilStedeAndre)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIL_STEDE_ANDRE, "TMSAHB008C").Result);
                }
                if (TilStedeFar)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIL_STEDE_FAR, "TMSAHB008B").Result);
                }
                if (TilStedeMor)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TIL_STEDE_MOR, "TMSAHB008A").Result);
                }

                // Written last and always present, so even a schema with no answers exports its
                // DokumenteretDato, which is DateTime.MinValue when it was never set.
                jiro.SubResults.Add(new DateSimple(ELEM_DOKUMENTERET_DATO, this.DokumenteretDato).Result);

                return new JournalInterventionResultObject[] { jiro };
            }
            else
            {
                // When hasChanges is false the result is an empty array rather than null, so
                // callers can iterate it without a null check.
                return new JournalInterventionResultObject[0];
            }
        }

        /// <summary>
        /// Requires JIRO to hold at least one element whose SubResults list is not null; only
        /// JIRO[0] is read and any further elements are ignored. The method only assigns values:
        /// flags are set to true and never cleared, and text, integer and date values change only
        /// when their element is present. Loading into an object that already had values set
        /// therefore merges the loaded data with the old state. It finishes by clearing hasChanges.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            JournalInterventionResultObject jiro = JIRO[0];
            // Scratch holder for the class id of the current checkbox element. It is reassigned
            // before every comparison, so a value left over from an earlier element is never
            // compared.
            string eVal = "";

            List<JournalInterventionResultObject> fromDB = jiro.SubResults;
            // List.Sort reorders jiro.SubResults in place, so the caller's list is left in
            // InterventionResultSorter order. The order matters only when one code appears more
            // than once for a text or date element; the element visited last after sorting then
            // wins.
            fromDB.Sort(new InterventionResultSorter());

            // Each element runs down a chain of ifs keyed on ResultType. Text, integer and date
            // elements stop at their own check with continue. A checkbox element stops only when
            // its class id matches; otherwise control falls through to the next check, which is
            // how one shared code reaches the right flag. A checkbox element whose class id
            // matches none of the checks for its code sets no flag.
            foreach (JournalInterventionResultObject jiroElem in fromDB)
            {
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_BEMAERKNINGER)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.FamilieforholdBemaerkninger = str.StringValue;
                    continue;
                }
                // Fall-through example: an element with ResultType TMSAHA020 and class id
                // TMSAHB007E matches this code, but Z fails, and so do D, C, B and A in the next
                // four checks. It then passes every later group's code until the Netvaerk check,
                // where E matches and FamilieforholdNetvaerk becomes true. Each failed step wraps
                // the element in a new KlassSimple.
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_ANDET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    // continue is reached only on a class-id match; a mismatch carries on to the
                    // next check.
                    if (eVal == "TMSAHB007Z")
                    { FamilieforholdAndet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_HENVIST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB007D")
                    { FamilieforholdHenvist = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_HAR_ANBRAGT_BARN)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB007C")
                    { FamilieforholdHarAnbragtBarn = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_MISTET_NAERTSTAAENDE)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB007B")
                    { FamilieforholdMistetNaertstaaende = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_INGEN_BEMAERKNINGER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB007A")
                    { FamilieforholdIngenBemaerkninger = true; continue; }
                }
                // Text elements continue unconditionally, so a StrSimple value replaces the
                // property even when it is null or empty.
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_BEMAERKNINGER)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.ForventningerBemaerkninger = str.StringValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_ANDET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006Z")
                    { ForventningerAndet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_HENVIST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006F")
                    { ForventningerHenvist = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_AMNING)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006E")
                    { ForventningerAmning = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_FORVENTNINGER_TIL_BARNET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006D")
                    { ForventningerForventningerTilBarnet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_FORAELDRENES_OPVAEKST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006C")
                    { ForventningerForaeldrenesOpvaekst = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_TIL_FORAELDREROLLEN)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006B")
                    { ForventningerTilForaeldrerollen = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FORVENTNINGER_INGEN_BEMAERKNINGER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB006A")
                    { ForventningerIngenBemaerkninger = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_BEMAERKNINGER)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.MorsPsykiskeTilstandBemaerkninger = str.StringValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_ANDET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005Z")
                    { MorsPsykiskeTilstandAndet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_HENVIST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005F")
                    { MorsPsykiskeTilstandHenvist = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_BANGE_FOR_FOEDSLEN)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005E")
                    { MorsPsykiskeTilstandBangeForFoedslen = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_SOEVNPROBLEMER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005D")
                    { MorsPsykiskeTilstandSoevnproblemer = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_ANGST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005C")
                    { MorsPsykiskeTilstandAngst = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_KED_AF_DET_TRIST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005B")
                    { MorsPsykiskeTilstandKedAfDetTrist = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_MORS_PSYKISKE_TILSTAND_INGEN_BEMAERKNINGER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB005A")
                    { MorsPsykiskeTilstandIngenBemaerkninger = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_BEMAERKNINGER)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.AktuelGraviditetBemaerkninger = str.StringValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_ANDET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB004Z")
                    { AktuelGraviditetAndet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_HENVIST)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB004D")
                    { AktuelGraviditetHenvist = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_FORAELDRENES_OPLEVELSE_AF_GRAVIDITETEN)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB004C")
                    { AktuelGraviditetForaeldrenesOplevelseAfGraviditeten = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB004B")
                    { AktuelGraviditetKomplikationer = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_INGEN_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB004A")
                    { AktuelGraviditetIngenKomplikationer = true; continue; }
                }
                // The contacts remark is read as text under TMSAHA013, kept apart from the
                // checkbox under TMSAHA012 handled just below.
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_ANDRE)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.AktuelGraviditetKontakterAndre = str.StringValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_ANDRE_KONTAKTER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB002Z")
                    { AktuelGraviditetKontakterAndreKontakter = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_DELTAGET_I_FORAELDREFORBEREDELSE)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB002E")
                    { AktuelGraviditetKontakterDeltagetIForaeldreforberedelse = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_SAGSBEHANDLER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB002D")
                    { AktuelGraviditetKontakterSagsbehandler = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_SPECIALLAEGE)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB002C")
                    { AktuelGraviditetKontakterSpeciallaege = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_EGEN_LAEGE)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB002B")
                    { AktuelGraviditetKontakterEgenLaege = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_KONTAKTER_JORDMODER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB002A")
                    { AktuelGraviditetKontakterJordmoder = true; continue; }
                }
                // The integer is copied straight from IntegerSimple with no range check, matching
                // the export.
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_FORVENTET_INDLAEGGELSESLAENGDE)
                {
                    IntegerSimple int1 = new IntegerSimple(jiroElem);
                    this.AktuelGraviditetForventetIndlaeggelseslaengde = int1.IntegerValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.AktuelGraviditetPlanlagtFoedested = str.StringValue;
                    continue;
                }
                // Both planned-place flags use TMSAHA022. A Klinik element with TMSAHB009B fails
                // this A comparison, falls through, and matches in the next check.
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED_HJEMMEFOEDSEL)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB009A")
                    { this.AktuelGraviditetPlanlagtFoedestedHjemme = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_PLANLAGT_FOEDESTED_KLINIK)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB009B")
                    { this.AktuelGraviditetPlanlagtFoedestedKlinik = true; continue; }
                }
                // These two family flags are reached for TMSAHA020 only after the five earlier
                // Familieforhold checks have failed on class id. That is why the element must
                // carry exactly TMSAHB007F or TMSAHB007E to land here.
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_SAERLIGELIVSVILKAAR)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB007F")
                    { this.FamilieforholdSaerligeLivsvilkaar = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_FAMILIEFORHOLD_NETVAERK)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB007E")
                    { this.FamilieforholdNetvaerk = true; continue; }
                }
                // The due date is taken as stored, so an export of an unset date reloads as
                // DateTime.MinValue.
                if (jiroElem.ResultType == ELEM_AKTUEL_GRAVIDITET_TERMIN)
                {
                    DateSimple ds = new DateSimple(jiroElem);
                    this.AktuelGraviditetTermin = ds.DateValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_FOEDSLER_BEMAERKNINGER)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.TidligereFoedslerBemaerkninger = str.StringValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_FOEDSLER_ANDET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB003Z")
                    { TidligereFoedslerAndet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_FOEDSLER_HAR_MISTET_BARN)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB003C")
                    { TidligereFoedslerHarMistetBarn = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_FOEDSLER_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB003B")
                    { TidligereFoedslerKomplikationer = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_FOEDSLER_INGEN_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB003A")
                    { TidligereFoedslerIngenKomplikationer = true; continue; }
                }
                // The answer is decoded from the class id. continue runs whatever the switch did,
                // so an unknown class id under TMSAHA006 leaves PreviousBirths unchanged and sets
                // no flag.
                if (jiroElem.ResultType == ELEM_TIDLIGERE_FOEDSLER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;

                    switch (eVal)
                    {
                        case CONST_PREVIOUS_BIRTHS_YES:
                            PreviousBirths = ObdeRa.Framework.choices.yes;
                            break;
                        case CONST_PREVIOUS_BIRTHS_NO:
                            PreviousBirths = ObdeRa.Framework.choices.no;
                            break;
                        case CONST_PREVIOUS_BIRTHS_NOT_ANSWERED:
                            PreviousBirths = ObdeRa.Framework.choices.dontknow;
                            break;
                        default:
                            break;
                    }
                    continue;
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_GRAVIDITETER_BEMAERKNINGER)
                {
                    StrSimple str = new StrSimple(jiroElem);
                    this.TidligereGraviditeterBemaerkninger = str.StringValue;
                    continue;
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_GRAVIDITETER_ANDET)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB001Z")
                    { TidligereGraviditeterAndet = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_GRAVIDITETER_PSYKISKE_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB001C")
                    { TidligereGraviditeterPsykiskeKomplikationer = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_GRAVIDITETER_FYSISKE_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB001B")
                    { TidligereGraviditeterFysiskeKomplikationer = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIDLIGERE_GRAVIDITETER_INGEN_KOMPLIKATIONER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB001A")
                    { TidligereGraviditeterIngenKomplikationer = true; continue; }
                }

                // Same decoding for PreviousPregnancies. An unrecognised class id under TMSAHA003
                // is swallowed by the continue and leaves the property as it was.
                if (jiroElem.ResultType == ELEM_TIDLIGERE_GRAVIDITETER)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    switch (eVal)
                    {
                        case CONST_PREVIOUS_PREGNANCIES_YES:
                            PreviousPregnancies = ObdeRa.Framework.choices.yes;
                            break;
                        case CONST_PREVIOUS_PREGNANCIES_NO:
                            PreviousPregnancies = ObdeRa.Framework.choices.no;
                            break;
                        case CONST_PREVIOUS_PREGNANCIES_NOT_ANSWERED:
                            PreviousPregnancies = ObdeRa.Framework.choices.dontknow;
                            break;
                        default:
                            break;
                    }
                    continue;
                }
                // The TilStede flags share TMSAHA002, and a mismatched class id falls through to
                // the Far and Mor checks in turn.
                if (jiroElem.ResultType == ELEM_TIL_STEDE_ANDRE)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB008C")
                    { TilStedeAndre = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIL_STEDE_FAR)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB008B")
                    { TilStedeFar = true; continue; }
                }
                if (jiroElem.ResultType == ELEM_TIL_STEDE_MOR)
                {
                    KlassSimple kls = new KlassSimple(jiroElem);
                    eVal = kls.KlassIdValue;
                    if (eVal == "TMSAHB008A")
                    { TilStedeMor = true; continue; }
                }
                // This check is the last one in the loop body, so it needs no continue. Its date
                // overwrites DokumenteretDato each time the code occurs.
                if (jiroElem.ResultType == ELEM_DOKUMENTERET_DATO)
                {
                    DateSimple ds = new DateSimple(jiroElem);
                    this.DokumenteretDato = ds.DateValue;
                }
            }
            // Clears the inherited flag after loading, so an immediate call to
            // getJournalInterventionResults returns an empty array until hasChanges is set to true
            // again.
            this.hasChanges = false;
        }
    }
}
