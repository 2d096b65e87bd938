/*
 * A Hashtable that also records keys in the order Add received them, so GetFirstElement and
 * GetLastElement can return the earliest and latest added values.
 */
using System;
using System.Collections;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    public class ExportTaskDataObject : Hashtable
    {
        private readonly ArrayList orderedKeylist;
       
        public ExportTaskDataObject()
        {
            orderedKeylist = new ArrayList();
        }

        /// <summary>
        /// Only Add records the order. Indexer assignment, Remove and Clear leave orderedKeylist
        /// unchanged.
        /// </summary>
        public override void Add(object key, object value)
        {
            base.Add(key,value);
            orderedKeylist.Add(key);
        }


        public ArrayList GetOrderedKeylist()
        {
            return orderedKeylist;
        }

        public Object GetFirstElement()
        {
            // The lookup uses the key's string form, so a value stored under a non-string key is
            // not found. An empty list throws.
            return this[orderedKeylist[0].ToString()];
        }
        public Object GetLastElement()
        {
            return this[orderedKeylist[orderedKeylist.Count-1].ToString()];
        }

    }
}
