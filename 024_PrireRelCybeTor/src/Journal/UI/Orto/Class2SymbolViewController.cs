using System;
using System.Linq;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using NullableTypes;
using log4net;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.Journal;
using PrireRel.CybeTor.Journal.UI.Orto;

namespace PrireRel.CybeTor.Journal.UI.Orto
{
    /// <summary>
    /// Orders terms by the fixed ranks below. An unknown term or a non-symbol compares as equal to
    /// anything, so sort order among those is not defined.
    /// </summary>
    public class OkklSageComparer : IComparer
    {
        private Dictionary<String, int> _order = new Dictionary<string, int>()
        {
            { "Neutral", 1 },
            { "1/4 Distal", 2 },
            { "½ Distal", 3 },
            { "3/4 Distal", 4 },
            { "1 Distal", 5 },
            { ">1 Distal", 6 },
            { "1/4 Mesial", 7 },
            { "½ Mesial", 8 },
            { "3/4 Mesial", 9 },
            { "1 Mesial", 10 },
            { ">1 Mesial", 11 },
            { "Andet", 12 }
        };

        // Compare the actual Okkl<Sage> values
        public int Compare(object x, object y)
        {
          
            if (!(x is JournalSymbolObject) || !(y is JournalSymbolObject))
                return 0;

            JournalSymbolObject X = x as JournalSymbolObject;
            JournalSymbolObject Y = y as JournalSymbolObject;


            if (!_order.ContainsKey(X.Term) || !_order.ContainsKey(Y.Term))
                return 0;

            return _order[X.Term].CompareTo(_order[Y.Term]);
        }
    }

    /// <summary>
    /// Configuration class mapping comboBox pick list contents with Journal Symbols. 
    /// This class also maintains the comboBox states. 
    ///
    /// Journal Symbol GUIDs appear twice in the core code. 
    /// This class map the selected value to the right GUID.
    /// </summary>
    public class ComboBoxConfig
    {
        public JournalSymbolObject[] PickList; // Terms displayed in the comboBox
        /// <summary>
        /// Stays -1 when there is no note class; otherwise it is the list position of the note
        /// entry.
        /// </summary>
        public int NoteIdx; // Pick list index of the "Note" Class2 JournalSymbol object [core code have no way to maintain state though the reference...]

        public string NoteKlassId; // The Core Code Klass ID of the Class2 JournalSymbol for "Note"
        public string NoteInPickListClassId; // Core Code has two different id's for the two JournalSymbol objects

        private readonly IComparer _comparer;

        /// <summary>
        /// Throws ArgumentException when a note class is given but no list entry carries it; the
        /// last match wins if several do.
        /// </summary>
        public ComboBoxConfig(JournalSymbolObject[] _PickList, string _NoteKlassId, string _NoteInPickListClassId, IComparer comparer = null)
        {
            PickList = _PickList;
            NoteIdx = -1;
            NoteKlassId = _NoteKlassId;
            NoteInPickListClassId = _NoteInPickListClassId;
            _comparer = comparer;

            if (HasNote)
            {

                // Identify the "Note" option in the pick list
                foreach (JournalSymbolObject s in PickList)
                {
                    if (s.ClassId.ToString() == NoteInPickListClassId)
                    {
                        NoteIdx = Array.IndexOf(PickList, s);
                    }
                }

                if (NoteIdx == -1)
                    throw new ArgumentException("NoteID does not appear in picklist");
            }
        }

        public bool HasNote { get { return NoteKlassId != null; } }


        // Populate this comboBox

        public void populate(ComboBox CB)
        {
            // Sorting reorders PickList in place, so NoteIdx is looked up again after the sort.
            if (_comparer != null)
            {
                JournalSymbolObject note = NoteIdx >= 0 ? PickList[NoteIdx] : null;
                Array.Sort(PickList, _comparer);
                if (note != null) NoteIdx = Array.IndexOf(PickList, note);
            }

            CB.Items.Clear(); // Clear current contents
            // Clearing the items first means the -1 assignment cannot fall out of range.
            CB.SelectedIndex = -1; // unselected

            // Fill in ComboBox with all JournalSymbol terms (causing the pulldown list to have correct size)
            foreach (JournalSymbolObject jso in PickList)
            {
                CB.Items.Add(jso.Term);
            }
        }


        // Get index from a given jso Value
        public int Class2Idx(string Value)
        {
            // Empty input gives -1 even with a note; any other unmatched value falls back to
            // NoteIdx when HasNote.
            if ((Value == null) || (Value == "")) return -1; // Not found

            // The Core code have two different Ids for the same options ...
            for (int i = 0; i <= PickList.Length - 1; i++)
            {
                // Comparison ignores case and trims only the input, not the class id.
                if (PickList[i].ClassId.ToString().ToLower().Equals(Value.Trim().ToLower()))
                {
                    return i;
                }
            }

            // "Note" is a special case to which multiple ComboBoxes can relate...
            if (HasNote) return NoteIdx;

            return -1; // not found
        }

        public int Text2Idx(string Value)
        {
            if ((Value == null) || (Value == "")) return -1; // Not found

            // The Core code have two different Ids for the same options ...
            for (int i = 0; i <= PickList.Length - 1; i++)
            {
                // Matches on display term rather than class id, with the same fallback to the note
                // entry.
                if (PickList[i].Term.ToString().ToLower().Equals(Value.Trim().ToLower()))
                {
                    return i;
                }
            }

            // Notet is a special case to which multiple ComboBoxes can relate...
            if (HasNote)
                return NoteIdx;

            return -1; // not found
        }
    }
}
