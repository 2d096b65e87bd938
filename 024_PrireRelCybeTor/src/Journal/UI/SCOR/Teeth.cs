using PrireRel.CybeTor.Data;
using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.SCOR {
	/// <summary>
	/// Set of teeth.
	/// </summary>
	public class Teeth {
		/// <summary>
		/// Adds a tooth to the set.
		/// </summary>
		/// <param name="anatomyId"></param>
		public void Add(int anatomyId) {
			// An anatomy id with no location is dropped without any error, and its result is not
			// returned.
			Add(GetLocationObjectFromAnatomyId(anatomyId));
		}

		/// <summary>
		/// Whether the set contains a tooth.
		/// </summary>
		/// <param name="anatomyId"></param>
		/// <returns></returns>
		public bool Contains(int anatomyId) {
			return Contains(GetLocationObjectFromAnatomyId(anatomyId));
		}

		private bool Add(PrireRel.Journal.JournalLocationObject locationObject) {
			// A null location is never added and never reported as contained.
			return locationObject != null && teeth.Add(getKey(locationObject));
		}

		private bool Contains(PrireRel.Journal.JournalLocationObject locationObject) {
			return locationObject != null && teeth.Contains(getKey(locationObject));
		}

		private PrireRel.Journal.JournalLocationObject GetLocationObjectFromAnatomyId(int anatomyId) {
			// Every Add and Contains looks up the location again through the data manager.
			return PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.GetLocation(anatomyId.ToString());
		}

		/// <summary>
		/// Key of a tooth in the set: its sks-code.
		/// </summary>
		/// <param name="locationObject"></param>
		/// <returns></returns>
		private string getKey(PrireRel.Journal.JournalLocationObject locationObject) {
			// Teeth are keyed by FocusSksCode, so two anatomy ids whose locations share a code are
			// treated as one tooth.
			return locationObject.FocusSksCode;
		}

		private ISet<string> teeth = new HashSet<string>();
	}
}
