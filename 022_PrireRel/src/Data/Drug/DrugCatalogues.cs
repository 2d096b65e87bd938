namespace PrireRel.Data.Drug
{
    /// <summary>
    /// Which drug catalogue a lookup uses.
    /// </summary>
    public enum DrugCatalogues
    {
        Full = 0,
        Local = 1,
        Magistral = 2,
        HERBAL = 3,

        // Other names callers use for the same catalogues.
        ALL = Full,
        LMS = Full,
        Medicine = Full,
        TAND = Local
    }
}
