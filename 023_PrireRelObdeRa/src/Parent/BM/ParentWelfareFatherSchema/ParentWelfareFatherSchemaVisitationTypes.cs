namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema
{
    /// <summary>
    /// The visits the father's welfare schema has an answer column for.
    /// </summary>
    public enum ParentWelfareFatherSchemaVisitationTypes
    {
        BA,
        A1,
        B1,
        C1,
        D1
    }
}
