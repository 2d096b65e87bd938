/*
 * Wraps ArrayList so strings can be added, inserted, removed and read by index without casts at
 * the call site. These members hide the base ones rather than override them. Code that holds the
 * list as an ArrayList therefore reaches the untyped members and can store items of other types,
 * and the typed indexer's cast rejects those items with InvalidCastException.
 */
namespace PrireRel.NemSMS.DL.Entities {
    using System;
    using System.ComponentModel;
    using System.Xml.Serialization;
    using System.Collections;
    using System.Xml.Schema;
    using System.Collections.Generic;


    /// <summary>
    /// Wrapper implementation for type 'urlreference'
    /// </summary>
    [Serializable()]  // For debug
    [EditorBrowsableAttribute(EditorBrowsableState.Advanced)]
    public class MeddelelseURLreferenceCollection : ArrayList
    {

        public string Add(string obj)
        {
            // Unlike ArrayList.Add, this returns the added string rather than its index.
            base.Add(obj);
            return obj;
        }

        public void Insert(int index, string obj)
        {
            base.Insert(index, obj);
        }

        public void Remove(string obj)
        {
            base.Remove(obj);
        }

        new public string this[int index]
        {
            get
            {
                // The cast throws InvalidCastException if a non-string was stored through the base
                // ArrayList.
                return (string)base[index];
            }
            set
            {
                base[index] = value;
            }
        }
    }

}
