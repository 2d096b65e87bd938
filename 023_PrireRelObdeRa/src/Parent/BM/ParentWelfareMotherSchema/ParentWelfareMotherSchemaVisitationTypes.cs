namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema
{
    /// <summary>
    /// The visits the mother's welfare schema has an answer column for.
    /// </summary>
    public enum ParentWelfareMotherSchemaVisitationTypes
    {
        BA,
        A1,
        B1,
        C1,
        D1
    }
}
