/*
 * A string-keyed bag of objects that is passed into startFunction and carried back in
 * FunctionCompleteEventArgs, stored in DictionaryBase's inner Hashtable.
 */
using System;
using System.Collections;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Framework
{
    public class FunctionArguments : DictionaryBase
    {
        public FunctionArguments()
        {
        }

        /// <summary>
        /// Reading a key that is not present returns null rather than throwing, so check Contains
        /// first when null is a meaningful value.
        /// </summary>
        public object this[string key]
        {
            get
            {
                return this.Dictionary[key];
            }
            set
            {
                this.Dictionary[key] = value;
            }
        }

        /// <summary>
        /// Add throws ArgumentException if the key already exists, whereas the indexer setter
        /// overwrites it.
        /// </summary>
        public void Add(string key, object val)
        {
            this.Dictionary.Add(key, val);
        }

        public void Remove(string key)
        {
            this.Dictionary.Remove(key);
        }

        public void Clear()
        {
            this.Dictionary.Clear();
        }

        public bool Contains(string key)
        {
            return this.Dictionary.Contains(key);
        }

        public ICollection Keys
        {
            get
            {
                return this.Dictionary.Keys;
            }
        }

        public int Count
        {
            get
            {
                return this.Dictionary.Count;
            }
        }
    }
}
