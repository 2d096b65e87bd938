using System;
using System.Collections;

using PrireRel.Data;
using PrireRel.Data.ServerInterface;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalEntryObjectCollated.
    /// </summary>
    public class JournalEntryObjectCollated: JournalEntryObject
    {
        #region Ctor && Childs - not applicable

        // "JournalEntryObjectCollated" is a wrapper class that just holds a list of actual jounal objects.
        // It is therefore, that child entries and DataObject override methods are not supported.

        public override DataObject GetChildObject(string ChildTagName) 
        { throw new NotSupportedException("This is a wrapper class."); }

        #endregion

        
        /// <summary>
        /// Holds the wrapped entries. The UniqueKey getter casts every element to
        /// JournalEntryObject, so adding any other type makes that getter throw
        /// InvalidCastException.
        /// </summary>
        private ArrayList _List = new ArrayList();

        public JournalEntryObjectCollated() : base() { }

        #region DataObject overrides

        public override string UniqueKey
        {
            get
            {
                // construct unique key based on underlying object
                // if needed only!

                string key = "";
                ArrayList conf = _List;

                foreach (JournalEntryObject jeo in conf)
                {
                    // Keys of the wrapped entries are joined with "$", e.g. "E7|3|45$E7|3|46". An
                    // empty list gives "".
                    if (key != "") key += "$";
                    key += jeo.UniqueKey;

                }
                return key;                    

            }

            set
            {
                throw new NotSupportedException("This is a wrapper class.");
            }    
        }
        
        public override string EntityTag()
        {
            throw new NotSupportedException("This is a wrapper class.");
        }

        #endregion DataObject overrides

        #region wrapper class


        public ArrayList List
        {
            get { return _List; }
            set
            {
                // A null value is ignored. Otherwise the items are copied into the existing list,
                // so the List instance never changes, and later edits to the passed list are not
                // seen here.
                if (value != null && !object.ReferenceEquals(value, _List))
                {
                    _List.Clear();
                    _List.AddRange(value);
                }
            }
        }
        #endregion wrapper class
    }
}
