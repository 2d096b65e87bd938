namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Marks a UIP that can be shown in the blank context wrapper (MainFrame).
    /// </summary>
    public interface IBlankContextUIP
    {
    }
}
