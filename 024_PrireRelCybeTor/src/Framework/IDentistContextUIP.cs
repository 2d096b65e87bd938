namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Marks a UIP that runs in the context of a dentist.
    /// </summary>
    public interface IDentistContextUIP : IBlankContextUIP
    {
    }
}
