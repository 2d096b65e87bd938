namespace PrireRel.ObdeRa.Parent.BM.BrilatoSchema
{
    /// <summary>
    /// Which of the Brilato schemas (first, second or third) a schema holds.
    /// </summary>
    public enum enmBrilatoSchemaType
    {
        Brilato_1,
        Brilato_2,
        Brilato_3
    }
}
