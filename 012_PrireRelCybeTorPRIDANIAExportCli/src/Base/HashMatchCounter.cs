using System.Collections;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    /// <summary>
    /// Counts how often each key has been seen.
    /// </summary>
    public class HashMatchCounter
    {
        private readonly Hashtable counts = new Hashtable();

        /// <summary>
        /// Adds one to the key's count and returns the new count, so the first call for a key
        /// gives 1.
        /// </summary>
        public int Increment(string key)
        {
            int count = 1;
            if (counts.ContainsKey(key))
            {
                count = (int)counts[key] + 1;
            }
            counts[key] = count;
            return count;
        }
    }
}
