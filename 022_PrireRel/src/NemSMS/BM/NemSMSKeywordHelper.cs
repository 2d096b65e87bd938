/*
 * Reads settings from a KeywordManager and appends to every keyword id an optional bracketed
 * suffix chosen at construction, so one helper reads one county's variant of each keyword. String
 * reads throw an ApplicationException naming the missing keyword and item. Integer reads throw
 * when the stored text is not a valid Int32. The two system-id properties are thin calls into
 * GetString. EventTypeIdForDigitalPost reads an unsuffixed keyword once and caches the number in
 * the instance.
 */
namespace PrireRel.NemSMS.BM {
    using System;
    using System.Xml.Serialization;

    public class NemSMSKeywordHelper {
        protected PrireRel.General.KeywordManager keywords;

        public string KeywordIdSuffix { get; protected set; }
        /// <summary>
        /// Zero means "not loaded yet", so a configured value of 0 is looked up again on every
        /// read.
        /// </summary>
        private int eventTypeIdForDigitalPost = 0;

        public NemSMSKeywordHelper(PrireRel.General.KeywordManager kwm) {
            this.KeywordIdSuffix = "";
            this.keywords = kwm;
        }

        public NemSMSKeywordHelper(PrireRel.General.KeywordManager kwm, int countyCode) {
            // For countyCode 42 the suffix is "[42]", so GetKeyword("DKALSystemID") looks up
            // "DKALSystemID[42]"; the one-argument constructor leaves ids unchanged.
            this.KeywordIdSuffix = String.Format("[{0}]", countyCode);
            this.keywords = kwm;
        }

        public PrireRel.General.Keyword GetKeyword(string keywordId) {
			string suffixedKeywordId = String.Format("{0}{1}", keywordId, this.KeywordIdSuffix);
			PrireRel.General.Keyword kw = keywords.GetKeyword(suffixedKeywordId);
            return kw;
        }

        public string GetString(string keywordId, string keywordText) {
            PrireRel.General.Keyword kw = this.GetKeyword(keywordId);
            if (kw != null) {
                return kw.GetItemValue(keywordText);
            }
            else {
                string msg = String.Format("Fejl i opsætning: Nøgleordet {0}{1}:{2} mangler.", keywordId, KeywordIdSuffix, keywordText);
                throw new System.ApplicationException(msg);
            }
        }

        public int GetInt(string keywordId, string keywordText) {
            PrireRel.General.Keyword kw = this.GetKeyword(keywordId);
            return GetIntValueFromKeyword(kw, keywordText);
        }

        private int GetIntValueFromKeyword(PrireRel.General.Keyword kw, string keywordText) {
            string valueString = kw.GetItemValue(keywordText);

            int valueInt;
            // TryParse fails on null, empty, non-numeric or out-of-range text; a value such as
            // "12a" is quoted in the exception message.
            bool isVal = Int32.TryParse(valueString, out valueInt);
            if (isVal) {
                return valueInt;
            }
            else {
                string msg = String.Format("Fejl i opsætning: Nøgleordet {0}{1}:{2} burde have en heltalsværdi, men har værdien '{3}'", kw.KeywordId, this.KeywordIdSuffix, keywordText, valueString);
                throw new System.ApplicationException(msg);
            }
        }

        public string MailSendingSystemId {
            get {
                // Both system ids come from the same keyword and differ only in the item text read
                // from it.
                return this.GetString("DKALSystemID", "Afsendersystem (Brev)");
            }
        }

        public string SMSSendingSystemId {
            get {
                return this.GetString("DKALSystemID", "Afsendersystem (ServiceBesked)");
            }
        }

		public int EventTypeIdForDigitalPost {
			get {
				if(this.eventTypeIdForDigitalPost == 0) {
					// Calls the manager directly and skips the suffix, so helpers built for any
					// county read the same keyword here.
					PrireRel.General.Keyword kw = this.keywords.GetKeyword("patientEventType");
					this.eventTypeIdForDigitalPost = this.GetIntValueFromKeyword(kw, "Digital Postkasse, indkomne");
				}
				return this.eventTypeIdForDigitalPost;
			}
		}
	}
}
