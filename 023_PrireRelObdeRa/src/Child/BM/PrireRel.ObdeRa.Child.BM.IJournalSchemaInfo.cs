/*
 * An interface internal to its assembly. It exposes a schema title, who documented it and when,
 * and its creation date and creator.
 */
using System;
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Child.BM
{
    interface IJournalSchemaInfo
    {
        string SchemaTitel { get; }
        DateTime Documented { get; }
        int DocumentedBy { get; }

        JournalSchemaDataHeaderObject SchemaCreatedHeader { set; }
        DateTime SchemaCreatedDate { get; }
        int SchemaCreatedBy { get; }
    }
}
