/*
 * Reads and writes a split distance for each configuration name.
 */
namespace PrireRel.Configuration
{
    public interface ISplitContainerConfigProvider
    {
        int GetSplitValue(string configName);
        void SetSplitValue(string configName, int distance);
    }
}
