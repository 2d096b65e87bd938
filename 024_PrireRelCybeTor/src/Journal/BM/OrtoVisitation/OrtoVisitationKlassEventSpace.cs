/*
 * Wraps a selected klass id, with optional note klass ids and a free-text note, and turns it into
 * display text. ToString prefers a non-empty custom note and otherwise looks up the klass term
 * through the static journal entry manager that all instances share. IndexValueOfTerm finds that
 * term's position in a list.
 */
using System;
using System.Collections;
using System.Linq;

using PrireRel.CybeTor.Data; 
using PrireRel.Journal;

namespace PrireRel.CybeTor.Journal.BM.OrtoVisitation
{
    public class OrtoVisitationKlassEventSpace
    {        
        private string selectedKlassId;
        private string selectedNoteKlassId;
        private string eventSpaceNoteKlassId;
        private string customNote;
        /// <summary>
        /// Static, so it is fetched from the factory once for the type and shared by all instances.
        /// </summary>
        private static JournalEntryManager jem = DataManagerFactory.JournalEntryDataManager;

        public OrtoVisitationKlassEventSpace(string SelectedKlassId)
        {
            this.selectedKlassId = SelectedKlassId;            
        }

        /// <summary>
        /// Chains to the one-argument constructor first, which sets the klass id; that constructor
        /// leaves the other three fields null.
        /// </summary>
        public OrtoVisitationKlassEventSpace(string SelectedKlassId, string SelectedNoteKlassId, string EventSpaceNoteKlassId, string CustomNote)
            : this(SelectedKlassId)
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
            get {
                // A null or empty note both count as no note, while a note of only spaces still
                // counts as one.
                if (this.customNote != null && CustomNote.Length > 0)
                {
                    return true;                    
                }
                else
                {
                    return false;
                }
            }            
        }

        /// <summary>
        /// Get term from jem 
        /// </summary>
        public string SelectedKlassTerm
        {
            get
            {
                // The symbol is looked up again on every read and not cached.
                return jem.GetSymbol(SelectedKlassId).Term.ToString();
            }
        }

        /// <summary>
        /// Format the presentation of the ortovisitationKlassEventSpace
        /// </summary>
        public override string ToString()
        {
            // For example, with a custom note of "left side" this returns "left side" and never
            // reads the term.
            if (this.HasNote)
            {
                return this.CustomNote;
            }
            else
            {
                return this.SelectedKlassTerm;
            }
        }

        /// <summary>
        /// Gets the index of the selected term in the list, or -1 if it is not there
        /// </summary>
        public int IndexValueOfTerm(ArrayList al)
        {
            int counter = 0;

            foreach (Object o in al)
            {
                // SelectedKlassTerm is read once for each element. A non-string element makes the
                // cast throw an InvalidCastException.
                if ((string)o == SelectedKlassTerm)
                {
                    return counter;
                }
                counter++;
            }
             
            // Also returned for an empty list.
            return -1;
        }
    }
}
