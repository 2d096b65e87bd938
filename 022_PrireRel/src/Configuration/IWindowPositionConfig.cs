namespace PrireRel.Configuration
{
    using PrireRel.Configuration;
    using PrireRel.Controls.Statics;

    /// <summary>
    /// Holds saved window positions.
    /// </summary>
    public interface IWindowPositionConfig
    {
        WindowPositionDictionary WindowPositions { get; set; }

    }
}
