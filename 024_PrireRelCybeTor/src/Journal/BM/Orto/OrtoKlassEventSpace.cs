/*
 * Holds a selected class id with optional note data and turns it into display text through a
 * journal entry manager shared by all instances. ToString prefers a non-empty custom note and
 * otherwise uses the looked-up term, which IndexValueOfTerm also searches for in a list.
 */
using PrireRel.Journal;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Journal.BM.Orto
{
	public class OrtoKlassEventSpace
	{
		private static JournalEntryManager jem = DataManagerFactory.JournalEntryDataManager;

		private string selectedKlassId, selectedNoteKlassId, eventSpaceNoteKlassId;
		private string customNote;

		/// <summary>
		/// With only this constructor, the note ids and custom note stay null, so HasNote is false
		/// and ToString shows the term.
		/// </summary>
		public OrtoKlassEventSpace(string SelectedKlassId):base()
		{
			this.selectedKlassId = SelectedKlassId;
		}

		public OrtoKlassEventSpace(string SelectedKlassId, string SelectedNoteKlassId, string EventSpaceNoteKlassId, string CustomNote):this(SelectedKlassId)
		{
			this.selectedNoteKlassId = SelectedNoteKlassId;
			this.eventSpaceNoteKlassId = EventSpaceNoteKlassId;
			this.customNote = CustomNote;
		}
		public string SelectedKlassId
		{
			get { return selectedKlassId; }
		}
		public string SelectedNoteKlassId
		{
			get { return selectedNoteKlassId; }
		}
		public string EventSpaceNoteKlassId
		{
			get { return eventSpaceNoteKlassId; }
		}
		public string CustomNote
		{
			get { return customNote; }
		}

		public bool HasNote
		{
			get
			{
				// An empty note counts as none: "" gives false, so ToString falls back to the
				// term.
				if (customNote != null && CustomNote.Length > 0)
					return true;
				return false;
			}
		}

		public string SelectedKlassTerm
		{
			get { return jem.GetSymbol(this.SelectedKlassId).Term.ToString(); }
		}
		public override string ToString()
		{
			if (this.HasNote)
				return CustomNote;
			return SelectedKlassTerm;
		}

		/// <summary>
		/// Returns the zero-based position of the first element equal to the term, or -1; for
		/// example, ["a","b"] with term "b" gives 1.
		/// </summary>
		public int IndexValueOfTerm(System.Collections.ArrayList al)
		{
			int counter = 0;

			foreach (string s in al)
			{
				if (s == this.SelectedKlassTerm)
				{
					return counter;
				}
				else
				{
					counter++;
				}
			}

			return -1;

		}

	}
}
