/*
 * Contract for storing named lists of result items and reading them back by name.
 */
using System;
using System.Collections.Generic;

namespace PrireRel.CybeTor.StatisticCollector
{
    public interface IOutputDocument
    {
        void Add(String name, StatResultItem result);
        void Add(String name, List<StatResultItem> result);
        List<StatResultItem> getResults(String p);
    }
}
