// Stand-in for the application server's command dispatch: the command table (commands.xml) that maps
// each command name of the clients to an operation, entity tag, criteria tag and key fields.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public class CommandInfo
    {
        public string Name;
        public string Op;
        public string Entity;
        public string Criteria;
        public string[] Keys = new string[0];
        /// <summary>Renamed request fields, "resultIds=interventionsResultatID".</summary>
        public Dictionary<string, string> Params = new Dictionary<string, string>();
        public Dictionary<string, string> Defaults = new Dictionary<string, string>();
        /// <summary>Answer with an empty body (the caller ignores the reply).</summary>
        public bool NoReply;
        /// <summary>Lookup through a link store: its records that match give the keys of the answer.</summary>
        public string Via;
        /// <summary>A create also stores, in this store, a record holding the created record's keys (if none is there).</summary>
        public string Creates;
        /// <summary>A create gives the record, where it lacks them, these pairs of fields: documented now, by the user; an update sets them always.</summary>
        public List<string[]> Documents = new List<string[]>();
        /// <summary>A create or update sets each field to the first item of a list field, "primaryDistrictId=chairIds".</summary>
        public Dictionary<string, string> Firsts = new Dictionary<string, string>();
        /// <summary>An attach or detach puts the request field's value into (takes it from) the list field, "clinicIds=clinicId".</summary>
        public Dictionary<string, string> Lists = new Dictionary<string, string>();
        /// <summary>A create or update sets each field to the birth date of a CPR number field, "birthDay=cpr".</summary>
        public Dictionary<string, string> CprDates = new Dictionary<string, string>();
        /// <summary>An update stores a history record per changed field: the record's id field and the entity type, "childId,10".</summary>
        public string[] History;
        /// <summary>A create gives each object of a list field the created record's keys and a number of its own where it lacks them, "status=document_HistoryId".</summary>
        public Dictionary<string, string> NestedKeys = new Dictionary<string, string>();
    }

    /// <summary>
    /// An entity a booking's patientId may name: its store tag, its key field and its number in
    /// 022's EntityType.
    /// </summary>
    public class EntityInfo
    {
        public string Tag;
        public string Key;
        public string Type;
    }

    public class CommandTable
    {
        private readonly Dictionary<string, CommandInfo> commands = new Dictionary<string, CommandInfo>(StringComparer.OrdinalIgnoreCase);

        /// <summary>The entities whose keys come from one shared sequence (the table's entity elements).</summary>
        public List<EntityInfo> Entities { get; } = new List<EntityInfo>();

        private static readonly (string Prefix, string Op)[] Verbs =
        {
            ("Create", "create"), ("Add", "create"), ("Save", "update"), ("Update", "update"), ("Set", "update"),
            ("Remove", "remove"), ("Remov", "remove"), ("Delete", "remove"), ("Find", "find"), ("Get", "find")
        };

        public CommandTable(string file)
        {
            XElement root = XDocument.Load(file).Root;
            foreach (XElement e in root.Elements("entity"))
            {
                Entities.Add(new EntityInfo { Tag = (string)e.Attribute("tag"), Key = (string)e.Attribute("key"), Type = (string)e.Attribute("entityType") });
            }
            foreach (XElement c in root.Elements("command"))
            {
                CommandInfo info = new CommandInfo
                {
                    Name = (string)c.Attribute("name"),
                    Op = (string)c.Attribute("op"),
                    Entity = (string)c.Attribute("entity"),
                    Criteria = (string)c.Attribute("criteria"),
                    NoReply = (string)c.Attribute("reply") == "none",
                    Via = (string)c.Attribute("via"),
                    Creates = (string)c.Attribute("creates")
                };
                string documents = (string)c.Attribute("documents");
                if (!string.IsNullOrEmpty(documents))
                {
                    foreach (string pair in documents.Split(';'))
                    {
                        info.Documents.Add(pair.Split(','));
                    }
                }
                string keys = (string)c.Attribute("keys");
                if (!string.IsNullOrEmpty(keys))
                {
                    info.Keys = keys.Split(',');
                }
                ReadPairs(c, "params", info.Params);
                ReadPairs(c, "defaults", info.Defaults);
                ReadPairs(c, "firsts", info.Firsts);
                ReadPairs(c, "lists", info.Lists);
                ReadPairs(c, "cprDates", info.CprDates);
                info.History = ((string)c.Attribute("history"))?.Split(',');
                ReadPairs(c, "nestedKeys", info.NestedKeys);
                commands[info.Name] = info;
            }
        }

        /// <summary>
        /// Reads an attribute of "name=value" pairs joined by ";" into the dictionary.
        /// </summary>
        private static void ReadPairs(XElement command, string attribute, Dictionary<string, string> into)
        {
            string pairs = (string)command.Attribute(attribute);
            if (!string.IsNullOrEmpty(pairs))
            {
                foreach (string pair in pairs.Split(';'))
                {
                    string[] parts = pair.Split('=');
                    into[parts[0]] = parts[1];
                }
            }
        }

        public int Count => commands.Count;

        /// <summary>
        /// The table entry of the command, else one made from its verb prefix (Create/Add, Save/Update/Set,
        /// Remove/Remov/Delete, Find/Get), with the first object in the body (an element with fields, else
        /// an empty one) as the entity (a trailing "Criteria" taken off) and key tag + "Id"; null when
        /// neither gives an answer.
        /// </summary>
        public CommandInfo Get(string name, XElement body)
        {
            if (commands.TryGetValue(name, out CommandInfo info))
            {
                return info;
            }
            var verb = Verbs.FirstOrDefault(v => name.StartsWith(v.Prefix, StringComparison.Ordinal));
            List<XElement> elements = body?.Elements().Where(e => e.Name.LocalName != XmlProtocol.TAG_CACHE_HEADERS).ToList() ?? new List<XElement>();
            XElement first = elements.FirstOrDefault(e => e.HasElements) ?? elements.FirstOrDefault(e => e.Value.Length == 0);
            if (verb.Op == null || first == null)
            {
                return null;
            }
            string tag = first.Name.LocalName;
            if (tag.EndsWith("Criteria", StringComparison.Ordinal) && tag.Length > "Criteria".Length)
            {
                tag = tag.Substring(0, tag.Length - "Criteria".Length);
            }
            return new CommandInfo { Name = name, Op = verb.Op, Entity = tag, Criteria = first.Name.LocalName, Keys = new[] { tag + "Id" } };
        }
    }
}
