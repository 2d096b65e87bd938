namespace PrireRel.Data.Drug
{
    /// <summary>
    /// Which drug catalogue a lookup uses.
    /// </summary>
    public enum DrugCatalogues
    {
        Full = 0,
        Local = 1,
        Magistral = 2
    }
}
