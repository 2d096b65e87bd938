/*
 * Collects the element and attribute names of the journal-transfer XML format as compile-time
 * string constants, so readers and writers share one spelling. Each value is the exact XML name,
 * and XML names are case-sensitive, so changing any value changes the document format for both
 * export and import. Because the members are const, the compiler copies each value into every
 * place that uses it, so code that uses them must be rebuilt after a change.
 */
using System;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema {
    /// <summary>
    /// Summary description for Constants.
    /// </summary>
    internal class Constants {
        /// <summary>
        /// Unlike most entries, this value and those of the RInfo, Vaerdi*, KlassId, EksternId,
        /// SygehusEnhed and Arketype entries begin with a capital letter; any lookup by element
        /// name must match that case exactly.
        /// </summary>
        public const String GEPJ_INTERFACE = "GEpjInterface";
        /// <summary>
        /// Plain "id" is also the literal Afsender uses for its own id key, so both refer to an
        /// element with the same name.
        /// </summary>
        public const String ID = "id";
        /// <summary>
        /// Values ending in "_id" use a lower-case suffix after an underscore, while entries such
        /// as TILSTAND_SPEC_ID, ANATOMI_ID, TERM_ID, PERSONALE_ID and BEHANDLER_ID end in
        /// camel-case "Id". Both styles occur in the format, and they are distinct names that
        /// cannot be swapped.
        /// </summary>
        public const String FORLOEB_ID = "forloeb_id";
        public const String DIAGNOSE_ID = "diagnose_id";
        public const String FOERSTE_DIAGNOSE_ID = "foersteDiagnose_id";
        public const String EFTER_DIAGNOSE_ID = "efterDiagnose_id";
        public const String KONTEKST_ID = "kontekst_id";
        public const String AFSENDER = "afsender";
        public const String AFSENDER_ID = "afsenderID";
        public const String UDTRAEKSTIDSPUNKT = "udtraeksTidspunkt";
        public const String FORLOEB = "forloeb";
        public const String FORLOEB_SYMBOLISERING = "forloebSymbolisering";
        public const String DIAGNOSE = "diagnose";
        public const String DPRIORITERING = "dPrioritering";
        public const String UDGOERER_DEL_DIAGNOSE_AF = "udgoererDelDiagnoseAf";
        public const String DKVALIFICERING = "dKvalificering";
        public const String AARSAG = "aarsag";
        public const String OPRINDELIG_DIAGNOSE_ID = "oprindeligDiagnose_id";
        public const String EFTERFOELGER_DIAGNOSE_ID = "efterfoelgerDiagnose_id";
        public const String ART = "art";
        public const String PATIENT = "patient";
        public const String PATIENT_ID = "patient_id";
        public const String IDENTITET = "identitet";
        public const String INTERVENTIONSRESULTAT = "interventionsresultat";
        public const String MIDLERTIDIG = "midlertidig";
        /// <summary>
        /// The identifier and its value are spelled differently here, with the value reading
        /// "udgoerDelresultatAf_id". PATOLOGISK_PROCESS and its value "patologiskProces" also
        /// differ. When tracing an XML name back to code, search for the string rather than the
        /// identifier.
        /// </summary>
        public const String UDGOERER_DELRESULTAT_AF_ID = "udgoerDelresultatAf_id";
        public const String SPECIFIKATION = "specifikation";
        public const String INDIKATIONSTILKNYTNING = "indikationstilknytning";
        public const String ER_PRIMAER = "erPrimaer";
        public const String IDELING = "iDeling";
        public const String INTERVENTION_ID = "intervention_id";
        public const String DEL_AF_INTERVENTION_ID = "delAfIntervention_id";
        public const String DDELING = "dDeling";
        public const String DEL_AF_DIAGNOSE_ID = "delAfDiagnose_id";
        public const String TILSTAND_SPEC = "tilstandSpec";
        public const String TILSTAND_SPEC_ID = "tilstandSpecId";
        public const String BENAEVNELSE = "benaevnelse";
        public const String LOKALISATION = "lokalisation";
        public const String MORFOLOGI = "morfologi";
        public const String UDLOESENDE_AGENS = "udloesendeAgens";
        public const String PATOLOGISK_PROCESS = "patologiskProces";
        public const String SVAERHEDSGRAD = "svaerhedsgrad";
        public const String AKTUALITET = "aktualitet";
        public const String SYGDOMSUDVIKLING = "sygdomsudvikling";
        public const String STADIUM = "stadium";
        public const String OBSERVATIONSEMNE = "observationsemne";
        public const String PROEVEMATERIALE = "proevemateriale";
        public const String OPERATIONELT_MAAL = "operationeltMaal";
        public const String RES_TYPE = "resType";
        public const String REP_INTERVAL = "repInterval";
        public const String EVAL_PERIODE = "evalPeriode";
        public const String FILTER = "filter";
        public const String MAAL = "maal";
        public const String STI = "sti";
        public const String REF1 = "ref1";
        public const String REF2 = "ref2";
        public const String OPERATOR = "operator";
        public const String SKALA = "skala";
        /// <summary>
        /// The skalavaerdi entries combine a base name with the suffixes Klass, Streng, Heltal and
        /// Dectal. The vaerdiType entries further down use the same suffixes plus Ekstern and Bool.
        /// The Vaerdi entries use Streng, Heltal, Dectal and Bool, with KlassId and EksternId
        /// beside them. The three families therefore do not have identical members.
        /// </summary>
        public const String SKALAVAERDI = "skalavaerdi";
        public const String SKALAVAERDI_KLASS = "skalavaerdiKlass";
        public const String SKALAVAERDI_STRENG = "skalavaerdiStreng";
        public const String SKALAVAERDI_HELTAL = "skalavaerdiHeltal";
        public const String SKALAVAERDI_DECTAL = "skalavaerdiDectal";
        public const String ANATOMI = "anatomi";
        public const String ANATOMI_ID = "anatomiId";
        public const String FOKUS = "fokus";
        public const String LATERALITET = "lateralitet";
        public const String REPLIKERET = "replikeret";
        public const String TERM_ID = "termId";
        public const String PREFIX = "prefix";
        public const String LOKAL_NUM_ID = "lokalNumId";
        public const String LOKAL_STR_ID = "lokalStrId";
        public const String DOMAENE = "domaene";
        public const String DATOTID = "datotid";
        public const String SEKUNDER = "sekunder";
        public const String TIL = "til";
        public const String FRA = "fra";
        public const String BESLUTTET_AF = "besluttetAf";
        public const String DOKUMENTERET = "dokumenteret";
        public const String BESLUTTET = "besluttet";
        public const String DOKUMENTERET_AF = "dokumenteretAf";
        public const String EJER_ART = "ejerArt";
        public const String GEPJ_ID = "gepj_id";
        public const String AFLOESER = "afloeser";
        public const String DIAGNOSESTATUS = "diagnosestatus";
        public const String OPSTAAET = "opstaaet";
        public const String DIAGNOSTIKNOTAT = "diagnostiknotat";
        public const String BESKRIVELSE = "beskrivelse";
        public const String DNOTAT_TILKNYTNING = "dNotatTilknytning";
        public const String DIAGNOSESTATUS_ID = "diagnosestatus_id";
        public const String DIAGNOSTIKNOTAT_ID = "diagnostiknotat_id";
        public const String INTERVENTIONSSTATUS = "interventionsstatus";
        public const String UDFOERENDE_ENHED = "udfoerendeEnhed";
        public const String FORVENTET_START = "forventetStart";
        public const String FORVENTET_VARIGHED = "forventetVarighed";
        public const String PRIORITET = "prioritet";
        public const String UDFOER_LOKATION = "udfoerLokation";
        public const String INTERVENTIONSNOTAT = "interventionsnotat";
        public const String INOTAT_TILKNYTNING = "iNotatTilknytning";
        public const String INTERVENTIONSSTATUS_ID = "interventionsstatus_id";
        public const String INTERVENTIONSNOTAT_ID = "interventionsnotat_id";
        public const String RESULTATSTATUS = "resultatstatus";
        public const String RINFO_CONTAINER = "RInfoContainer";
        public const String RINFO_ELEMENT = "RInfoElement";
        public const String MENING = "mening";
        public const String VAERDIANGIVELSE = "vaerdiangivelse";
        public const String NULL_TYPE = "nullType";
        public const String PERSONALE = "personale";
        public const String PERSONALE_ID = "personaleId";
        public const String BEHANDLER = "behandler";
        public const String BEHANDLER_ID = "behandlerId";
        public const String LOGIN_ID = "loginId";
        public const String NAVN = "navn";
        public const String INITIALER = "initialer";
        /// <summary>
        /// This value equals the attribute name that AbstractNode writes on elements and reads back
        /// to choose the class to instantiate, although AbstractNode spells out the literal instead
        /// of using this constant.
        /// </summary>
        public const String TYPE = "type";
        public const String ER_AKTIV = "erAktiv";
        public const String AUTHORIZATION_ID = "authorizationId";
        public const String NOTE = "note";
        public const String VAERDI_STRENG = "VaerdiStreng";
        public const String VAERDI_HELTAL = "VaerdiHeltal";
        public const String VAERDI_DECTAL = "VaerdiDectal";
        public const String VAERDI_BOOL = "VaerdiBool";
        public const String KLASS_ID = "KlassId";
        public const String EKSTERN_ID = "EksternId";
        public const String VAERDI = "vaerdi";
        public const String ENHED = "enhed";
        public const String SYGEHUS_ENHED = "SygehusEnhed";
        public const String ARKETYPE = "Arketype";
        public const String VAERDI_TYPE_DECTAL = "vaerdiTypeDectal";
        public const String VAERDI_TYPE_STRENG = "vaerdiTypeStreng";
        public const String VAERDI_TYPE_HELTAL = "vaerdiTypeHeltal";
        public const String VAERDI_TYPE_KLASS = "vaerdiTypeKlass";
        public const String VAERDI_TYPE_EKSTERN = "vaerdiTypeEkstern";
        public const String VAERDI_TYPE_BOOL = "vaerdiTypeBool";
    }
}
