/*
 * Extends the general keyword manager with typed accessors. Three properties fetch a keyword by a
 * fixed name through GetKeyword on every read. Two booleans ask IsPositive whether a named entry
 * under "GlobalSettings" is set.
 */
using PrireRel.General;

namespace PrireRel.CybeTor.Data
{
    public class KeywordManager: PrireRel.General.KeywordManager
    {
		#region Readonly Keywords
		public Keyword ReceptionName { get { return GetKeyword("ReceptionName"); } }
		public Keyword ReceptionPhone { get { return GetKeyword("ReceptionPhone"); } }
		/// <summary>
		/// The lookup key is "dentistType", not the property name.
		/// </summary>
		public Keyword DentistTypes { get { return GetKeyword("dentistType"); } }
		#endregion

		#region Positive Keywords
		public bool ShowClosedJournalWarning
		{
            get => IsPositive("GlobalSettings", "ShowClosedJournalWarning");
        }

        public bool HideRelationCPR {
            get => IsPositive("GlobalSettings", "HideRelationCPR");
        }
        #endregion
    }

}
