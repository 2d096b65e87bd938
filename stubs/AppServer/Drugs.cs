// Stand-in for the application server's drug catalogue search (022 DrugDataManager.FindDrugDescriptors):
// the drugs are the stored lMSDrug records, which GetLMSDrug answers whole, and the magistral drugs
// that the admin window's M160D stores.
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace AppServer
{
    public static class Drugs
    {
        /// <summary>The fields of a drug descriptor (022 DrugDescriptorObject), the rest being the drug's.</summary>
        private static readonly string[] DescriptorFields =
        {
            "drugSKU", "drugId", "drugName", "distributerName", "packageSize", "pricePrPackage", "pricePrDDD", "aTCCode", "aTCText"
        };

        /// <summary>
        /// FindLMSDrugDescriptors: the drugs whose name or contents (aTCText) start with the sent
        /// searchString ("%" standing for any text, so "%" gives all, as the admin's local list asks),
        /// without regard to case, of the sent catalogue (022 DrugCatalogues): 1 (local) the stored
        /// drugs whose drugSKU the local catalogue store holds (AddLMSDrugToLocalCatalogue); 2 and 3 (the
        /// search screen's "Magistrel ordination") the magistral drugs, their drugId as SKU and id,
        /// magistralName as name, magistralContents as contents and no price; any other (0, the full one) all
        /// stored drugs. Answered as descriptors under the command's entity tag.
        /// </summary>
        public static List<XElement> Search(Stores stores, CommandInfo info, XElement body)
        {
            string search = body.Element("searchString")?.Value ?? "";
            string catalogue = body.Element("catalogue")?.Value ?? "0";
            Regex pattern = new Regex("^" + string.Join(".*", search.Split('%').Select(Regex.Escape)), RegexOptions.IgnoreCase | RegexOptions.Singleline);
            IEnumerable<XElement> drugs;
            if (catalogue == "2" || catalogue == "3")
            {
                drugs = stores["magistralDrug"].Records.Select(m => new XElement("drug", m.Attributes(),
                    new XElement("drugSKU", EntityStore.Value(m, "drugId")), new XElement("drugId", EntityStore.Value(m, "drugId")),
                    new XElement("drugName", EntityStore.Value(m, "magistralName")), new XElement("aTCText", EntityStore.Value(m, "magistralContents")),
                    new XElement("pricePrPackage", 0), new XElement("pricePrDDD", 0)));
            }
            else
            {
                EntityStore local = stores[XmlProtocol.STORE_LOCAL_DRUGS];
                drugs = stores["lMSDrug"].Records.Where(d => catalogue != "1"
                    || local.Records.Any(l => Matcher.SameValue(EntityStore.Value(l, "drugSKU") ?? "", EntityStore.Value(d, "drugSKU") ?? "")));
            }
            return drugs
                .Where(d => pattern.IsMatch(EntityStore.Value(d, "drugName") ?? "") || pattern.IsMatch(EntityStore.Value(d, "aTCText") ?? ""))
                .Select(d => new XElement(info.Entity, d.Attributes(), d.Elements().Where(f => DescriptorFields.Contains(f.Name.LocalName))))
                .ToList();
        }
    }
}
