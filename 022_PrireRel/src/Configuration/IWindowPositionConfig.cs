/*
 * Holds the saved window positions as a WindowPositionDictionary, which can be read and replaced.
 */
namespace PrireRel.Configuration
{
    using PrireRel.Configuration;

    public interface IWindowPositionConfig
    {
        WindowPositionDictionary WindowPositions { get; set; }

    }
}
