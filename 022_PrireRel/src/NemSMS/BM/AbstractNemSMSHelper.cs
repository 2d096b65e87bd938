namespace PrireRel.NemSMS.BM {
    using System;

    /// <summary>
    /// Base of the clients' NemSMS helpers: the county settings of a setup that sends for several
    /// counties (each county's DKAL keywords then carry its code as suffix, see NemSMSKeywordHelper).
    /// </summary>
    public abstract class AbstractNemSMSHelper {
        protected PrireRel.General.KeywordManager keywordManager;

        protected AbstractNemSMSHelper(PrireRel.General.KeywordManager kwm) {
            this.keywordManager = kwm;
        }

        public static bool MultiCountyIsEnabled(PrireRel.General.KeywordManager kwm) {
            PrireRel.General.Keyword kw = kwm.GetKeyword("DKALSystemID");
            return kw != null && !String.IsNullOrEmpty(kw.GetItemValue("Flere kommuner"));
        }

        public int? DefaultCountyCode {
            get {
                PrireRel.General.Keyword kw = this.keywordManager.GetKeyword("DKALSystemID");
                int countyCode;
                if (kw != null && Int32.TryParse(kw.GetItemValue("Standardkommune"), out countyCode)) {
                    return countyCode;
                }
                return null;
            }
        }
    }
}
