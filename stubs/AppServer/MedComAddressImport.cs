// Stand-in for the application server's MedCom address import (ImportMedcomAddress): reads the
// address list the child-health client sends as CSV text, stores its addresses in the MedCom
// address book and keeps the job's counts, which ImportMedcomAddressStatus answers.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public class MedComAddressImport
    {
        public const string STORE_ADDRESS = "medComAddress";
        public const string STORE_STATUS = "medcomAddressImportStatus";
        public const string TAG_RESPONSE = "medcomAddressImportResponse";
        public const string FIELD_EAN = "eANIdentifier";

        /// <summary>
        /// The state of a finished job (value chosen, as the code names none; the client polls while
        /// the state is "Opdaterer").
        /// </summary>
        public const string STATE_DONE = "Færdig";

        private readonly Stores stores;

        public MedComAddressImport(Stores stores)
        {
            this.stores = stores;
        }

        /// <summary>
        /// Imports the sent data: a header line naming the address fields (eANIdentifier,
        /// identifier, identifierCode, organizationName, unitName, ..., as the client's
        /// MedComAddressObject), then one address per line, fields split by ';' (or ',' where the
        /// header has no ';'). An address whose EAN number is stored already is updated, another is
        /// created, a line without an EAN number is skipped, and a stored address that the list
        /// does not hold is removed. Answers the job's id.
        /// </summary>
        public XElement Import(XElement body)
        {
            string[] lines = (body.Descendants("data").FirstOrDefault()?.Value ?? "")
                .Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries);
            EntityStore addresses = stores[STORE_ADDRESS];
            int created = 0, updated = 0, skipped = 0, removed = 0;
            HashSet<string> listed = new HashSet<string>();
            if (lines.Length > 0)
            {
                char separator = lines[0].Contains(';') ? ';' : ',';
                string[] header = lines[0].Split(separator).Select(h => h.Trim()).ToArray();
                foreach (string line in lines.Skip(1))
                {
                    string[] values = line.Split(separator);
                    XElement address = new XElement(STORE_ADDRESS, header.Select((h, i) => new XElement(h, i < values.Length ? values[i].Trim() : "")));
                    string ean = EntityStore.Value(address, FIELD_EAN);
                    if (string.IsNullOrEmpty(ean))
                    {
                        skipped++;
                        continue;
                    }
                    listed.Add(ean);
                    XElement stored = addresses.Records.FirstOrDefault(r => EntityStore.Value(r, FIELD_EAN) == ean);
                    if (stored != null)
                    {
                        EntityStore.Merge(stored, address);
                        updated++;
                    }
                    else
                    {
                        address.Add(new XElement("favorite", "0"));
                        addresses.AssignKeys(new[] { "addressId" }, address);
                        addresses.Put(new[] { "addressId" }, address);
                        created++;
                    }
                }
                removed = addresses.Records.RemoveAll(r => !listed.Contains(EntityStore.Value(r, FIELD_EAN) ?? ""));
            }
            addresses.Save();

            EntityStore jobs = stores[STORE_STATUS];
            XElement job = new XElement(STORE_STATUS,
                new XElement("state", STATE_DONE),
                new XElement("created", created),
                new XElement("updated", updated),
                new XElement("skipped", skipped),
                new XElement("removed", removed));
            jobs.AssignKeys(new[] { "jobId" }, job);
            jobs.Put(new[] { "jobId" }, job);
            jobs.Save();
            return new XElement(TAG_RESPONSE, new XElement("jobId", EntityStore.Value(job, "jobId")));
        }
    }
}
