/*
 * Holds one filter's settings: a name, filter and counter types, arrays of SKS, intervention,
 * diagnosis and material codes, two flags, an age and a weight table. Because it is a struct,
 * assigning it copies the fields, but the arrays and the dictionary stay shared between copies.
 */
using System.Collections.Generic;

namespace PrireRel.CybeTor.StatisticCollector
{
    struct filterStructure
    {
        public string name { get; set; }
        public FilterType filter { get; set; }
        public CounterType counter { get; set; }
        public string[] skscodes { get; set; }
        public string[] interventions { get; set; }
        public string[] diagnoses { get; set; }
        public string[] materials { get; set; }
        public bool primary { get; set; }
        public bool permanent { get; set; }
        public int age { get; set; }

        public Dictionary<string, int> weightTable { get; set; }
    }

}
